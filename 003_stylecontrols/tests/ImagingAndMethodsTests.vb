Imports System.Data
Imports System.IO
Imports Xunit
Imports style_controls.Imaging
Imports style_controls.Methods

Public Class ImagingAndMethodsTests

    <Fact>
    Public Sub ColorPickerButtonShowsTheSlidersThatSetThePreview()
        ' The picker is put on a shown form, because a control's Visible reads False while its
        ' parent is hidden.
        Using form As New Form()
            Dim picker As New ColorPicker()
            form.Controls.Add(picker)
            form.Show()
            ' The parts of the picker are found by their names, searching all levels of its child
            ' controls.
            Dim sliders As Control = picker.Controls.Find("TableLayoutPanel1", True)(0)
            Dim button As Control = picker.Controls.Find("Button1", True)(0)
            Assert.False(sliders.Visible)
            Raise(button, "OnClick", EventArgs.Empty)
            Assert.True(sliders.Visible)
            Raise(button, "OnClick", EventArgs.Empty)
            Assert.False(sliders.Visible)

            For Each channel In {New With {.Name = "r", .Value = 10}, New With {.Name = "g", .Value = 20}, New With {.Name = "b", .Value = 30}}
                Dim slider As TrackBar = DirectCast(picker.Controls.Find(channel.Name, True)(0), TrackBar)
                slider.Value = channel.Value
                ' Setting TrackBar.Value in code does not raise Scroll, so the event is raised by
                ' hand after each value is set.
                Raise(slider, "OnScroll", EventArgs.Empty)
            Next
            Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb, picker.Controls.Find("PictureBox1", True)(0).BackColor.ToArgb)
        End Using
    End Sub

    ''' <summary>
    ''' Builds a white 4 by 3 bitmap in which only the given points are red.
    ''' </summary>
    Private Shared Function Picture(ByVal ParamArray redPixels As Point()) As Bitmap
        Dim bmp As New Bitmap(4, 3)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
        End Using
        For Each p As Point In redPixels
            bmp.SetPixel(p.X, p.Y, Color.Red)
        Next
        Return bmp
    End Function

    <Fact>
    Public Sub ColorReplacerReplacesListsAndSaves()
        ' A unique temporary file name keeps runs apart, and the file is deleted afterwards.
        Dim saveTo As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".png")
        Dim replacer As New ColorReplacer With {.image = Picture(New Point(1, 0), New Point(3, 2)), .CurrentColor = Color.Red, .NewColor = Color.Blue}
        Dim result As Bitmap = DirectCast(replacer.RunReplace(True, saveTo), Bitmap)
        ' EditedPoints lists each pixel that was recoloured. Pixels of other colours, such as the
        ' white one at (0, 0), are left as they were.
        Assert.Equal({New Point(1, 0), New Point(3, 2)}, replacer.EditedPoints)
        Assert.Equal(Color.Blue.ToArgb, result.GetPixel(3, 2).ToArgb)
        Assert.Equal(Color.White.ToArgb, result.GetPixel(0, 0).ToArgb)
        Using saved As New Bitmap(saveTo)
            Assert.Equal(Color.Blue.ToArgb, saved.GetPixel(1, 0).ToArgb)
        End Using
        File.Delete(saveTo)
    End Sub

    <Fact>
    Public Sub ColorReplacerSavesOnlyWhenAPixelChanged()
        Dim saveTo As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".png")
        Dim replacer As New ColorReplacer With {.image = Picture(), .CurrentColor = Color.Red, .NewColor = Color.Blue}
        replacer.RunReplace(True, saveTo)
        Assert.Empty(replacer.EditedPoints)
        ' With no pixel of CurrentColor, nothing is written, even though saving was asked for.
        Assert.False(File.Exists(saveTo))

        replacer.image = Picture(New Point(2, 1))
        replacer.RunReplace(True, saveTo)
        Assert.True(File.Exists(saveTo))
        File.Delete(saveTo)
    End Sub

    <Fact>
    Public Sub ExtensionsRoundTripTextAndReadAColumn()
        ' Text survives going to bytes and back, so GetBytes and GetString use the same encoding.
        Assert.Equal("grüße ✓", "grüße ✓".GetBytes().GetString())
        Dim table As New DataTable()
        table.Columns.Add("name")
        table.Columns.Add("size", GetType(Integer))
        table.Rows.Add("a", 1)
        table.Rows.Add("b", DBNull.Value)
        ' The column is read by index, and a DBNull cell is returned as DBNull rather than left
        ' out.
        Assert.Equal(New Object() {1, DBNull.Value}, table.GetColoumnData(1))
    End Sub
End Class
