''' <summary>
''' Stand-in for the program's hidden string table, which this source does not hold. No id is
''' decoded here: cg gives back the id's own digits as its text, and Main.resx keeps its blank
''' placeholders under those digits.
''' </summary>
Friend Module ResourceStrings
    Friend Function cg(ByVal id As Integer) As String
        Return id.ToString()
    End Function
End Module
