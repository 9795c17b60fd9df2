' A component that replaces every pixel of one colour in an image with another colour, and can
' save the result to a file. Callers set image, CurrentColor and NewColor, then call RunReplace.
' RunReplace collects the matching points into EditedPoints through PixelSearch and paints each
' point on a copy of the image. On an exception it disposes of the partial copy and returns the
' source image unchanged.
Imports System.Drawing
Imports System.ComponentModel

Namespace Imaging
Partial Public Class ColorReplacer
    Inherits Component
    Private _currentColor, _newColor As Color
    Private pic As Image


    Property CurrentColor() As Color
        Get
            Return _currentColor
        End Get
        Set(value As Color)
            _currentColor = value

        End Set
    End Property
    Property NewColor() As Color
        Get
            Return _newColor
        End Get
        Set(value As Color)
            _newColor = value
        End Set
    End Property
    Property image() As Image
        Get
            Return pic
        End Get
        Set(value As Image)
            pic = value
        End Set
    End Property
    Private ReadOnly Property rect() As Rectangle
        Get
            ' Built from image on every read, so it needs image to be set. If image is Nothing,
            ' reading Width throws.
            Return (New Rectangle(0, 0, image.Width, image.Height))
        End Get
    End Property

    ''' <summary>
    ''' Replaced on each RunReplace. If PixelSearch throws, the points from the previous call stay
    ''' here.
    ''' </summary>
    Public EditedPoints() As Point

    ''' <summary>
    ''' Every point of image whose pixel is CurrentColor, row by row. The colours are compared by
    ''' ToArgb, because GetPixel returns unnamed colours.
    ''' </summary>
    Private Function PixelSearch() As Point()
        Dim found As New List(Of Point)
        Using bmp As New Bitmap(image)
            For y As Integer = 0 To rect.Height - 1
                For x As Integer = 0 To rect.Width - 1
                    If bmp.GetPixel(x, y).ToArgb = CurrentColor.ToArgb Then found.Add(New Point(x, y))
                Next
            Next
        End Using
        Return found.ToArray
    End Function

    Public Function RunReplace(ByVal save As Boolean, Optional ByVal SaveTo As String = "") As Image
        Dim newimg As Bitmap = Nothing
        Try
            EditedPoints = PixelSearch()
            Dim count As Integer = 0

            ' The painting happens on this copy, so the source image is never altered. For a 2 by
            ' 2 image with one matching pixel, EditedPoints holds one point and only that pixel of
            ' the copy changes.
            newimg = New Bitmap(image)

            Do Until count = EditedPoints.Count
                newimg.SetPixel(EditedPoints(count).X, EditedPoints(count).Y, NewColor)
                count += 1
            Loop

            ' The file is written only when save is True and at least one point changed.
            If EditedPoints.Count > 0 And save = True Then
                newimg.Save(SaveTo)
            End If
            Return newimg
        Catch ex As Exception
            If newimg IsNot Nothing Then newimg.Dispose()
            ' This returns the caller's own image object, not a copy, so on failure the result is
            ' the same object that was passed in.
            Return image
        End Try
    End Function


End Class

End Namespace
