' On load, builds one summon command in OOC that nests a minecart for each line of onecommand,
' each minecart setting a command block to that line; the button copies the result and closes the
' window.
Imports System.Windows

Public Class only_one_command

    Private Sub Button_Click(sender As Object, e As RoutedEventArgs)
        ' Empty text leaves the clipboard untouched and the window open.
        If OOC.Text = "" Then Exit Sub
        My.Computer.Clipboard.SetText(OOC.Text)
        Me.Close()
    End Sub

    Private Sub MetroWindow_Loaded(sender As Object, e As RoutedEventArgs)
        OOC.Text += "/summon FallingSand ~ ~1 ~2 {Time:1,Block:""minecraft:redstone_block"",Passengers:[{id:""FallingSand"",Time:1,Block:""minecraft:activator_rail"",Passengers:["
        Dim tempstring() = Split(onecommand, vbCrLf)
        Dim linecount = 1
        ' linecount rises before it is used, so the first line gets a repeating block at height 2
        ' and later lines get chain blocks at 3, 4 and up.
        For i = 0 To UBound(tempstring)
            linecount += 1
            If linecount = 2 Then
                OOC.Text += "{id:""MinecartCommandBlock"",Command:""setblock ~0 ~" & linecount & " ~0 repeating_command_block 1 replace {auto:1b,Command:\""" & tempstring(i) & "\""}""},"
            End If
            If linecount > 2 Then
                OOC.Text += "{id:""MinecartCommandBlock"",Command:""setblock ~0 ~" & linecount & " ~0 chain_command_block 1 replace {auto:1b,Command:\""" & tempstring(i) & "\""}""},"
            End If
        Next
        OOC.Text += "{id:""MinecartCommandBlock"",Command:""/setblock ~ ~-1 ~ minecraft:lava 15""},{id:""MinecartCommandBlock"",Command:""setblock ~ ~ ~ air 0""}]}]}"
    End Sub
End Class
