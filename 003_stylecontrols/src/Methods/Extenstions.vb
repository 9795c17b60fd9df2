Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Data

Namespace Methods
Public Module Extenstions

    <Extension()> _
    Public Function GetString(ByVal b() As Byte) As String
        ' Invalid UTF-8 bytes decode to U+FFFD, so arbitrary binary data does not survive a round
        ' trip.
        Return Encoding.UTF8.GetString(b)
    End Function

    <Extension()> _
    Public Function GetBytes(ByVal s As String) As Byte()
        Return Encoding.UTF8.GetBytes(s)
    End Function
    ''returns the coloumn data from the specified table and  coloumn data index
    ''thi will return data from the coloumns only
    <Extension()> _
    Function GetColoumnData(table As DataTable, coloumnIndex As Integer) As Object()

        ' Returns one element per row, in row order. Null cells come back as DBNull.Value.
        Return (From c In table
                Select c.Item(coloumnIndex)).ToArray
        End Function
End Module
End Namespace
