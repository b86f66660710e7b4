''' <summary>
''' What the windows share: the tag fragments and results, the commands, and the .pcb header.
''' </summary>
Public Module Globals
    ' 设置: the crafting item and material tags.
    Public itemtag As String = ""
    Public materialtag As String = ""
    ' EnchantWindow: the item id, the fragments and the finished tag.
    Public id22 As String = ""
    Public et As String = ""
    Public ech As String = ""
    Public dis As String = ""
    Public at As String = ""
    Public tags As String = ""
    ' SecondWindowView: the item id, the fragments and the finished tag.
    Public id11 As String = ""
    Public ett As String = ""
    Public ench As String = ""
    Public diss As String = ""
    Public aat As String = ""
    Public tagg As String = ""
    ' The Operation of each attribute modifier, "1" once its 百分比 box is checked.
    Public p1 As String = "0"
    Public p2 As String = "0"
    Public p3 As String = "0"
    Public p4 As String = "0"
    Public p5 As String = "0"
    ' The commands, one a line, for only_one_command and pcb代码.
    Public onecommand As String = ""
    Public pcb As String = ""
    ' The .pcb header from pcb一般设置, and 1 once it is confirmed.
    Public powercb As String = ""
    Public pcbenabled As Integer = 0

    ''' <summary>
    ''' The last index of the Lore lines, split on vbCrLf as both NBT windows split them.
    ''' </summary>
    Public Function getLN(text As String) As Integer
        Return UBound(Split(text, vbCrLf))
    End Function
End Module
