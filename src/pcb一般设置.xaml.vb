' Collects export settings as key:value lines in the shared powercb string and sets pcbenabled to
' 1 to tell the caller they were confirmed; loading resets both, so closing without the button
' leaves nothing.
Imports System.Windows

Public Class pcb一般设置

    Private Sub Button_Click(sender As Object, e As RoutedEventArgs)
        ' Other dir values add no line.
        If dir.Text = "+X" Then powercb += "dir:1" & vbCrLf
        If dir.Text = "+Y" Then powercb += "dir:0" & vbCrLf
        If AEC.IsChecked = True Then powercb += "AEC:1" & vbCrLf
        If hzenabled.IsChecked = True Then powercb += "block:1" & vbCrLf
        If cb数量.Text <> "" Then powercb += "NL:" & cb数量.Text & vbCrLf
        ' These four keys are written even when blank, and Y's text goes under the Z key.
        powercb += "X:" & X.Text & vbCrLf
        powercb += "Z:" & Y.Text & vbCrLf
        powercb += "top_id:" & Block1.Text & vbCrLf
        powercb += "side_id:" & Block2.Text & vbCrLf
        If dam1.Text <> "" Then powercb += "top_dam:" & dam1.Text & vbCrLf
        If dam2.Text <> "" Then powercb += "side_dam:" & dam2.Text & vbCrLf
        pcbenabled = 1
        Me.Close()
    End Sub

    Private Sub MetroWindow_Closing(sender As Object, e As ComponentModel.CancelEventArgs)

    End Sub

    Private Sub MetroWindow_Loaded(sender As Object, e As RoutedEventArgs)
        powercb = ""
        pcbenabled = 0
    End Sub
End Class
