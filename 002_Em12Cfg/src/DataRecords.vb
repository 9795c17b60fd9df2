''' <summary>
''' Declares plain value-type records visible only inside this assembly, holding fixed sets of
''' strings, integers or doubles with no methods or checks, so callers set and read fields directly.
''' </summary>
Friend Module DataRecords
    Structure IndexPair
        Public Start As Integer
        ''' <summary>
        ''' End is bracketed because it is a Visual Basic keyword, and nothing requires Start to be
        ''' at most End.
        ''' </summary>
        Public [End] As Integer
    End Structure

    ''' <summary>
    ''' As a Structure, assigning a record copies all its columns; any unset column stays Nothing.
    ''' </summary>
    Structure TextRecordSmall
        Public Column1 As String
        Public Column2 As String
        Public Column3 As String
        Public Column4 As String
        Public Column5 As String
        Public Column6 As String
        Public Column7 As String
    End Structure

    Structure TextRecordLarge
        Public Column1 As String
        Public Column2 As String
        Public Column3 As String
        Public Column4 As String
        Public Column5 As String
        Public Column6 As String
        Public Column7 As String
        Public Column8 As String
        Public Column9 As String
        Public Column10 As String
        Public Column11 As String
        Public Column12 As String
    End Structure

    Structure PointD
        Public X As Double
        Public Y As Double
    End Structure

    Structure TextRecordWide
        Public Column1 As String
        Public Column2 As String
        Public Column3 As String
        Public Column4 As String
        Public Column5 As String
        Public Column6 As String
        Public Column7 As String
        Public Column8 As String
        Public Column9 As String
        Public Column10 As String
        Public Column11 As String
        Public Column12 As String
        Public Column13 As String
    End Structure

    ''' <summary>
    ''' Width and Height are stored apart from the edges, so nothing keeps Width equal to Right
    ''' minus Left unless callers do.
    ''' </summary>
    Structure IntBlock
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
        Public Width As Integer
        Public Height As Integer
    End Structure
End Module
