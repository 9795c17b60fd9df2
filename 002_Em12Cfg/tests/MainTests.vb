Imports Xunit

Public Class MainTests

    <Fact>
    Public Sub MainOpensWithItsTabsAndGauges()
        Using form As New Em12Cfg.Main()
            form.Show()
            Application.DoEvents()
            Assert.Equal(4, form.TabControl1.TabPages.Count)
            ' Selecting each page in turn and handling its messages makes every page create and
            ' show its controls.
            For Each page As TabPage In form.TabControl1.TabPages
                form.TabControl1.SelectedTab = page
                Application.DoEvents()
                Assert.True(page.Visible)
            Next
            ' These values come from the form's own gauge settings, not from the gauge's defaults.
            Assert.Equal(200.0F, form.AquaGauge2.MinValue)
            Assert.Equal(270.0F, form.AquaGauge2.MaxValue)
            Assert.Equal(25, form.PrimaryGauge.Value)
            Assert.Equal(Border3DStyle.Flat, form.ThirdGauge.BorderStyle)
            Assert.NotNull(form.ZedGraph1.GraphPane)
            Assert.NotNull(form.PictureBox1.Image)
        End Using
    End Sub
End Class
