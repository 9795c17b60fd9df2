''' <summary>
''' Five global string settings shared program-wide, each Nothing until assigned.
''' </summary>
Module Settings
    Public Setting1 As String
    Public Setting2 As String
    Public Setting3 As String
    Public Setting4 As String
    Public Setting5 As String
End Module
