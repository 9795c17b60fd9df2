Imports System.ComponentModel
Namespace controls
<Description("Animates the text of this control")> Public Class scrolling_text
    Private initial As String = ""

    <Description("The initial text for the control")> Public Property Initial_Text() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal value As String)
            initial = value
            Label1.Text = value
        End Set
    End Property

    <Description("The interval that the text will change")> Public Property Interval() As Integer
        Get
            Return Timer1.Interval
        End Get
        Set(ByVal value As Integer)
            Timer1.Interval = value
        End Set
    End Property
    <Description("If true the control will run")> Public Property Run() As Boolean
        Get
            Return Timer1.Enabled
        End Get
        Set(ByVal value As Boolean)
            Timer1.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Drops the first character each tick. Once the label is empty it restarts from Initial_Text.
    ''' E.g. "abc" shows "bc", "c", "", then "abc". The designer default ticks every 10 ms.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        If Label1.Text.Count > 0 Then
            Label1.Text = Label1.Text.Remove(0, 1)
        Else
            Label1.Text = initial
        End If

    End Sub
End Class
End Namespace
