' Shows the shared pcb text for editing and exports it: the settings window runs modally first,
' and only when it sets pcbenabled to 1 does the save dialog appear and the powercb header plus
' the edited text get written.
Imports System.Windows
Imports Microsoft.Win32

Public Class pcb代码

    Private Sub MetroWindow_Loaded(sender As Object, e As RoutedEventArgs)
        pcb1.Text = pcb
    End Sub

    Private Sub 导出pcb_Click(sender As Object, e As RoutedEventArgs) Handles 导出pcb.Click
        Try
            Dim pcbset = New pcb一般设置
            pcbset.ShowDialog()
            ' Cancelling the save dialog leaves pcbenabled and powercb set, but the next export
            ' reopens the settings window, whose load resets both.
            If pcbenabled = 1 Then
                Dim SaveFileDialog_Current_Location As New Microsoft.Win32.SaveFileDialog()

                SaveFileDialog_Current_Location.Filter = "懒癌卫士源码文件|*.pcb|文本文档|*.txt"
                SaveFileDialog_Current_Location.FilterIndex = 1
                SaveFileDialog_Current_Location.Title = "懒癌卫士源码"
                SaveFileDialog_Current_Location.OverwritePrompt = True
                SaveFileDialog_Current_Location.RestoreDirectory = True

                If SaveFileDialog_Current_Location.ShowDialog() = True Then
                    pcbenabled = 0
                    ' The settings header goes before the source. An existing file, whose overwrite
                    ' the dialog has confirmed, is replaced.
                    My.Computer.FileSystem.WriteAllText(SaveFileDialog_Current_Location.FileName, powercb & pcb1.Text, False)
                    powercb = ""
                End If
            End If
        Catch ex As Exception
            ' Any failure is reported with the full exception text instead of propagating.
            MsgBox("错误:" & vbLf & "在保存文件时出现错误" & vbLf & vbLf & ex.ToString, MsgBoxStyle.OkOnly, "错误")
        End Try
    End Sub
End Class
