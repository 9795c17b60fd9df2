' Describes a multicolor linear gradient as index-paired lists of colors and stop positions plus a
' rotation angle, and converts it into a GDI+ ColorBlend or LinearGradientBrush. Setters pass
' through a matching validate overload and then ignore a bad list or replace a bad angle with 90.
' The two list lengths are not compared until the blend reaches a brush.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing
Namespace GradientControls.styles
    <DefaultProperty("GradientColorArray")>
    <ImmutableObject(False)>
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
    Public Class style
        ''' <summary>
        ''' Any non-null color list passes, including an empty one.
        ''' </summary>
        Private Function validate(ByVal colors As List(Of Color)) As Boolean
            If colors Is Nothing = False Then
                Return True
            End If
            Return False
        End Function
        Public Function ToColorBlend() As ColorBlend
            Dim cBlend As New ColorBlend
            Try
                With cBlend
                    ' ToArray copies both lists, so later edits to the lists do not change the
                    ' returned blend.
                    .Colors = GradientColorArray.ToArray
                    .Positions = GradientPositions.ToArray
                End With
            Catch ex As Exception
                Throw ex
            End Try
            Return cBlend
        End Function
        Public Function ToLinearGradientBrush(ByVal rect As Rectangle) As LinearGradientBrush
            Dim cBlend As New ColorBlend
            ' InterpolationColors replaces the two black end colors below, so only rect and
            ' GradientAngle carry over. The caller owns the returned brush and must dispose it.
            Dim lGradientBrush As New LinearGradientBrush(rect, Color.Black, Color.Black, GradientAngle)
            Try
                With cBlend
                    .Colors = GradientColorArray.ToArray
                    .Positions = GradientPositions.ToArray
                End With
                ' The brush throws an ArgumentException if the blend does not suit it, for example
                ' when the color and position counts differ.
                lGradientBrush.InterpolationColors = cBlend
            Catch ex As Exception
                Throw ex
            End Try
            Return lGradientBrush
        End Function
        ''' <summary>
        ''' Nothing is rejected and an empty list is allowed; otherwise every value must lie in 0 to
        ''' 1. {0, 0.5, 1} passes, while {0, 1.2} fails and the setter keeps the old list.
        ''' </summary>
        Private Function validate(ByVal positions As List(Of Single)) As Boolean
            Dim v As Boolean = False
            If positions Is Nothing Then
                v = False
            ElseIf positions.Count = 0 Then
                v = True
            ElseIf positions.Max <= 1 And positions.Min >= 0 Then
                v = True
            Else
                v = False
            End If
            Return v
        End Function
        Private Function validate(ByVal angle As Integer) As Boolean
            ' Accepts 0 through 359, so 360 and -1 both fail.
            If -1 < angle And angle < 360 Then
                Return True
            End If
            Return False
        End Function
        <Category("Appearance"), Description("The array of positions as a decimal, E.G. 0.75, that corresponds to the gradient color of the same index in the multicolor gradient.")>
        Public Property GradientPositions As List(Of Single)
            Get
                Return _positions
            End Get
            Set(value As List(Of Single))
                If validate(value) Then
                    _positions = value
                End If
            End Set
        End Property
        <Category("Appearance"), Description("A generic list of colors that make up the multicolor gradient.")>
        Public Property GradientColorArray As List(Of Color)
            Get
                Return _colors
            End Get
            Set(value As List(Of Color))
                If validate(value) Then
                    _colors = value
                End If
            End Set
        End Property
        <Category("Appearance"), DefaultValue(90), Description("The angle to rotate the gradient.")>
        Public Property GradientAngle As Integer
            Get
                Return _angle
            End Get
            Set(value As Integer)
                If validate(value) Then
                    _angle = value
                Else
                    ' Out-of-range angles such as 360 or -45 become 90 instead of raising an
                    ' error.
                    _angle = 90
                End If
            End Set
        End Property
        Public Sub New(ByVal GradientColor As List(Of Color), ByVal GradientPosition As List(Of Single), Optional ByVal angle As Integer = 90)
            ' Assigning through the properties applies validation, so a null color list leaves the
            ' empty list from the field initializer in place.
            GradientColorArray = GradientColor
            GradientPositions = GradientPosition
            GradientAngle = angle
        End Sub
        Public Sub New()
            GradientColorArray = New List(Of Color)(0)
            GradientPositions = New List(Of Single)(0)
            GradientAngle = 90
        End Sub
        ''' <summary>
        ''' The list initializers run before either constructor body, so both lists exist even if
        ''' Nothing is passed in.
        ''' </summary>
        Private _angle As Integer
        Private _colors As New List(Of Color)(0)
        Private _positions As New List(Of Single)(0)
    End Class
End Namespace
