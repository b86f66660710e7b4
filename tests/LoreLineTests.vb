Public Class LoreLineTests

    ''' <summary>
    ''' The windows read Lore lines 0 To getLN of the text split on vbCrLf: every line, and never
    ''' past the split.
    ''' </summary>
    <Fact>
    Public Sub LastIndexIsTheLastLineOfTheSplit()
        Assert.Equal(0, getLN("hello"))
        Assert.Equal(2, getLN("a" & vbCrLf & "b" & vbCrLf & "c"))
        ' A bare line feed is not a break to the split, so the text stays one line.
        Assert.Equal(0, getLN("a" & vbLf & "b"))
    End Sub
End Class
