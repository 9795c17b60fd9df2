Imports System.Reflection

''' <summary>
''' Drives a control the way Windows Forms does: its protected On... methods raise its events, and
''' OnPaint draws it into a bitmap that the tests read.
''' </summary>
Public Module ControlDriver
    Private Const AnyInstance As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Public Sub Raise(ByVal target As Object, ByVal onMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onMethod, AnyInstance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Public Function Render(ByVal ctl As Control) As Bitmap
        Dim bmp As New Bitmap(ctl.Width, ctl.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            Raise(ctl, "OnPaint", New PaintEventArgs(g, New Rectangle(Point.Empty, ctl.Size)))
        End Using
        Return bmp
    End Function

    Public Function PrivateField(ByVal target As Object, ByVal name As String) As Object
        Dim t As Type = target.GetType()
        Do Until t.GetField(name, AnyInstance) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, AnyInstance).GetValue(target)
    End Function

    ''' <summary>
    ''' The smallest rectangle that holds every pixel within 60 of color on each channel; Empty when
    ''' there is none.
    ''' </summary>
    Public Function BoundsOf(ByVal bmp As Bitmap, ByVal color As Color) As Rectangle
        Dim found As Rectangle = Rectangle.Empty
        For y As Integer = 0 To bmp.Height - 1
            For x As Integer = 0 To bmp.Width - 1
                Dim c As Color = bmp.GetPixel(x, y)
                If Math.Abs(CInt(c.R) - color.R) <= 60 AndAlso Math.Abs(CInt(c.G) - color.G) <= 60 AndAlso Math.Abs(CInt(c.B) - color.B) <= 60 Then
                    found = If(found.IsEmpty, New Rectangle(x, y, 1, 1), Rectangle.Union(found, New Rectangle(x, y, 1, 1)))
                End If
            Next
        Next
        Return found
    End Function

    Public Function LeftButton(ByVal location As Point) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, location.X, location.Y, 0)
    End Function
End Module
