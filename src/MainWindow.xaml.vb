''' <summary>
''' Hands the text boxes' contents to shared globals, then opens the windows that read them. The two
''' NBT windows open modally, so their finished tag can be read back from the globals once they
''' close; the command and settings windows open modelessly and return nothing here.
''' </summary>
Public Class MainWindow

    ''' <summary>
    ''' SecondWindowView appends to tagg, so it is emptied first; the tag it made is shown after.
    ''' </summary>
    Private Sub SecondWindowButton_Click(sender As Object, e As RoutedEventArgs) Handles SecondWindowButton.Click
        id11 = id11Box.Text
        tagg = ""
        Dim nbt As New SecondWindowView
        nbt.ShowDialog()
        taggBox.Text = tagg
    End Sub

    Private Sub EnchantWindowButton_Click(sender As Object, e As RoutedEventArgs) Handles EnchantWindowButton.Click
        id22 = id22Box.Text
        Dim nbt As New EnchantWindow
        nbt.ShowDialog()
        tagsBox.Text = tags
    End Sub

    Private Sub OnlyOneCommandButton_Click(sender As Object, e As RoutedEventArgs) Handles OnlyOneCommandButton.Click
        onecommand = CommandsBox.Text
        Dim ooc As New only_one_command
        ooc.Show()
    End Sub

    Private Sub PcbButton_Click(sender As Object, e As RoutedEventArgs) Handles PcbButton.Click
        ' Both command buttons take the same CommandsBox text, each into its own global for its
        ' window.
        pcb = CommandsBox.Text
        Dim pcbwindow As New pcb代码
        pcbwindow.Show()
    End Sub

    Private Sub SettingsButton_Click(sender As Object, e As RoutedEventArgs) Handles SettingsButton.Click
        Dim settings As New 设置
        settings.Show()
    End Sub
End Class
