' A control that draws its Text at 0, 90, 180 or 270 degrees over a solid or two-color gradient
' background. Property setters store values in private fields and then call Invalidate or Refresh.
' OnPaint hands the Graphics to ReDraw, which measures the text, optionally resizes the control to
' fit, works out where the text goes, fills the background, rotates the Graphics and draws the
' string. The nested BackgroundType holds the fill settings and raises PropertyChanged, which the
' control answers by repainting. It also switches its owner's transparency mode whenever
' BackColor1 and FillStyle change. BackgroundTypeConverter makes the Background property
' expandable in the designer's property grid.
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Drawing.Design

''' <summary>
''' DefaultEvent makes a designer double-click wire up Click, and ToolboxBitmap takes the toolbox
''' icon from the "RotatedLabel" resource next to this type.
''' </summary>
<DefaultEvent("Click"), ToolboxBitmap(GetType(RotatedLabel), "RotatedLabel")> _
Public Class RotatedLabel

#Region "Default Property Values"
    ''Set all default values as constants here
    Private Const def_Text As String = "Label Text"
    Private Const def_TextColor As String = "Black"
    ''' <summary>
    ''' Parsed by Enum.Parse when fields are initialized and also used in a DefaultValue attribute,
    ''' so it must stay a valid ContentAlignment member name.
    ''' </summary>
    Private Const def_TextAlignment As String = "MiddleCenter"
    ''' <summary>
    ''' The numeric string "0" parses by value to LabelOrientations.Angle0.
    ''' </summary>
    Private Const def_LabelOrientation As String = "0"
    Private Const def_Height As Integer = 25
    Private Const def_Width As Integer = 120
    ''' <summary>
    ''' Used both for the field's initial value and as the value that ResetAutoSize and
    ''' ShouldSerializeAutoSize treat as the default.
    ''' </summary>
    Private Const def_AutoSize As Boolean = True
#End Region

#Region "Member Variables"
    ''' <summary>
    ''' WithEvents lets _Background_PropertyChanged handle this object's event, and reassigning the
    ''' field moves that handler to the new object. Passing Me lets the background call
    ''' SetTransparencyMode on this control.
    ''' </summary>
    Private WithEvents _Background As BackgroundType = New BackgroundType(Me)
    Private _TextAlignment As ContentAlignment = [Enum].Parse(GetType(ContentAlignment), def_TextAlignment)
    Private _LabelOrientation As LabelOrientations = [Enum].Parse(GetType(LabelOrientations), def_LabelOrientation)
    Private _Height As Integer = def_Height
    Private _Width As Integer = def_Width
    Private _AutoSize As Boolean = def_AutoSize
#End Region

#Region "MSComponent Code"
    ''' <summary>
    ''' Sets painting styles, an opaque start, the default size and 5-pixel padding; padding feeds
    ''' both AutoSize and alignment in ReDraw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        ' UserPaint with AllPaintingInWmPaint leaves all drawing, background included, to OnPaint,
        ' and ResizeRedraw repaints the whole control after every resize.
        Me.SetStyle(ControlStyles.UserPaint, True)
        ' Starts opaque, to match BackgroundType's default gold gradient fill.
        Me.SetTransparencyMode(False)
        Me.Size = New System.Drawing.Size(def_Width, def_Height)
        Me.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Invalidate()
    End Sub
#End Region

#Region " Control Code - Dont touch! "
    ''DO NOT TOUCH THIS CODE BLOCK!!!
    Friend Sub SetTransparencyMode(ByVal IsOn As Boolean)
        ' Both styles are turned on or off together: in transparent mode the control declares a
        ' transparent back color and skips its own background erase.
        If IsOn Then
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Me.SetStyle(ControlStyles.Opaque, True)
        Else
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, False)
            Me.SetStyle(ControlStyles.Opaque, False)
        End If

        ' The parent is refreshed so the area behind the control is repainted. Before the control
        ' is parented, for example during construction, only the control itself can be refreshed.
        If Me.Parent Is Nothing Then
            Me.Refresh()
        Else
            Me.Parent.Refresh()
        End If
    End Sub

    Const WS_EX_TRANSPARENT As Int16 = &H20

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim Result As CreateParams = MyBase.CreateParams
            ' WS_EX_TRANSPARENT is OR-ed into the window's extended style on every handle
            ' creation, whatever SetTransparencyMode last chose, so Windows paints the windows
            ' beneath this one first.
            Result.ExStyle = Result.ExStyle Or WS_EX_TRANSPARENT
            Return Result
        End Get
    End Property

    ''Hide the BackColor property
    <Browsable(False)> _
    Public Shadows Property BackColor() As Color
        Get

        End Get
        Set(ByVal value As Color)

        End Set
    End Property
    ''' <summary>
    ''' Hidden from the property grid. The empty getter returns the default Color and the setter
    ''' discards its value.
    ''' </summary>
    <Browsable(False)> _
    Public Shadows Property BackgroundImage() As Color
        Get

        End Get
        Set(ByVal value As Color)

        End Set
    End Property
    <Browsable(False)> _
    Public Shadows Property BackgroundImageLayout() As Color
        Get

        End Get
        Set(ByVal value As Color)

        End Set
    End Property

#End Region

#Region "Text Properties"
    ''' <summary>
    ''' Invalidate makes the next paint re-measure the new string, which under AutoSize can also
    ''' resize the control.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' ResetText and ShouldSerializeText are found by the designer through their naming pattern.
    ''' </summary>
    Public Shadows Sub ResetText()
        MyBase.Text = Nothing
    End Sub

    Public Function ShouldSerializeText() As Boolean
        ' Equals(Nothing) is False for any non-null string, so any existing text, even an empty
        ' one, is serialized.
        Return Not MyBase.Text.Equals(Nothing)
    End Function

    ''' <summary>
    ''' Backed by its own field instead of the base implementation, because ReDraw reads _AutoSize
    ''' to decide whether it sets ClientSize itself.
    ''' </summary>
    <Browsable(True), DefaultValue(True), Category("Layout"), Description("Specifies whether the label will automatically size itself to fit its contents."), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), EditorBrowsable(EditorBrowsableState.Always)> _
    Public Overrides Property AutoSize() As Boolean
        Get
            Return Me._AutoSize
        End Get
        Set(ByVal value As Boolean)
            Me._AutoSize = value
            Me.Refresh()
        End Set
    End Property

    Public Sub ResetAutoSize()
        Me.AutoSize = True
    End Sub
    Public Function ShouldSerializeAutoSize() As Boolean
        ' Only a False value differs from the default and gets written to designer code.
        Return Not Me._AutoSize.Equals(True)
    End Function
#End Region

#Region "Alignment"
    ''' <summary>
    ''' Only used when AutoSize is off. With AutoSize on, ReDraw places the text at the top-left
    ''' padding corner of a control sized to fit.
    ''' </summary>
    <Category("Appearance"), _
    Description("Sets the Text alignment of the rotated label."), _
    DefaultValue(GetType(ContentAlignment), def_TextAlignment)> _
    Public Property TextAlignment() As ContentAlignment
        Get
            Return Me._TextAlignment
        End Get
        Set(ByVal value As ContentAlignment)
            Me._TextAlignment = value
            Me.Refresh()
        End Set
    End Property
#End Region

#Region "Background Property"
    ''' <summary>
    ''' BackgroundTypeConverter makes this property expand into BackgroundType's own properties in
    ''' the grid.
    ''' </summary>
    <Category("Appearance")> _
    <TypeConverter(GetType(BackgroundTypeConverter))> _
    Public Property Background() As BackgroundType
        Get
            Return Me._Background
        End Get
        Set(ByVal value As BackgroundType)
            Me._Background = value
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Both designer hooks delegate to the BackgroundType instance, which compares all four fill
    ''' settings against its defaults.
    ''' </summary>
    Public Shadows Sub ResetBackground()
        Me._Background.Reset()
    End Sub

    Public Shadows Function ShouldSerializeBackground() As Boolean
        Return Me._Background.ShouldSerialize
    End Function
#End Region

#Region "Orientation"
    ''' <summary>
    ''' RefreshProperties.All makes the grid re-read every property after a change, since a new
    ''' angle can change the size AutoSize gives the control.
    ''' </summary>
    <Category("Appearance"), _
     Description("Sets the rotation angle of the label."), _
     RefreshProperties(RefreshProperties.All), _
     Browsable(True), _
     DefaultValue(GetType(LabelOrientations), def_LabelOrientation)> _
    Public Property LabelOrientation() As LabelOrientations
        Get
            Return Me._LabelOrientation
        End Get
        Set(ByVal value As LabelOrientations)
            Me._LabelOrientation = value
            Me.Refresh()
        End Set
    End Property
#End Region

#Region "Graphics Code"
    ''handles all drawing of the control
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The base paint runs first. ReDraw then paints over the whole client area.
        MyBase.OnPaint(e)
        ReDraw(e.Graphics)
    End Sub

    ''' <summary>
    ''' Font, ForeColor and Padding all feed the measurement or drawing in ReDraw, so each change
    ''' schedules a repaint.
    ''' </summary>
    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)
        Me.Invalidate()
    End Sub
    Protected Overrides Sub OnForeColorChanged(ByVal e As System.EventArgs)
        MyBase.OnForeColorChanged(e)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaddingChanged(ByVal e As System.EventArgs)
        MyBase.OnPaddingChanged(e)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Gradient mode blends BackColor1 into BackColor2 over the whole client rectangle in
    ''' FillGradientStyle's direction. Solid mode uses BackColor1 alone. Each brush is disposed
    ''' after one fill.
    ''' </summary>
    Private Sub DrawControlBackground(ByRef G As Graphics, ByVal Rect As RectangleF)

        If Me._Background.FillStyle = RotatedLabel.BackgroundType.FillStyles.Gradient Then
            Dim br As New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, _
                                                                       Me._Background.BackColor1, _
                                                                       Me._Background.BackColor2, _
                                                                       Me._Background.FillGradientStyle)
            G.FillRectangle(br, Rect)
            br.Dispose()
        Else
            Dim br As New SolidBrush(Me._Background.BackColor1)
            G.FillRectangle(br, Rect)
            br.Dispose()
        End If
        Return
    End Sub
    ''' <summary>
    ''' Works in four steps: measure the unrotated text, settle the control size, find the text
    ''' origin, then draw under a rotation. tWidth and tHeight always hold the client size used for
    ''' the transforms.
    ''' </summary>
    Private Sub ReDraw(ByRef myG As System.Drawing.Graphics)
        Dim tWidth, tHeight As Integer
        Dim textH, textW, totalW, totalH As Single

        ' MeasureString gives the width and height of the unrotated string, so at 90 and 270
        ' degrees those two values swap on screen.
        Dim mySize As SizeF = myG.MeasureString(Me.Text, Me.Font)
        textH = mySize.Height
        textW = mySize.Width

        ' At 90 or 270 degrees the text's height decides the width. For example, text measuring
        ' 60x15 with 5-pixel padding gives a client size of 70x25 at 0 degrees and 25x70 at 90
        ' degrees. Setting ClientSize during a paint triggers another repaint through ResizeRedraw
        ' when the size actually changes.
        If Me._AutoSize Then
            Select Case Me._LabelOrientation
                Case LabelOrientations.Angle0, LabelOrientations.Angle180
                    tWidth = Math.Ceiling(textW + Me.Padding.Left + Me.Padding.Right)
                    tHeight = Math.Ceiling(textH + Me.Padding.Top + Me.Padding.Bottom)
                Case LabelOrientations.Angle90, LabelOrientations.Angle270
                    tWidth = Math.Ceiling(textH + Me.Padding.Top + Me.Padding.Bottom)
                    tHeight = Math.Ceiling(textW + Me.Padding.Left + Me.Padding.Right)
            End Select
            Me.ClientSize = New System.Drawing.Size(tWidth, tHeight)
        Else
            tWidth = Me.ClientSize.Width
            tHeight = Me.ClientSize.Height
        End If


        ''Handle the text
        Dim textLocation As PointF = New PointF(0, 0)
        If AutoSize Then
            textLocation = New Point(Me.Padding.Left, Me.Padding.Top)
        Else
            ' totalW and totalH are the text's footprint in screen axes, used to measure the free
            ' space for alignment.
            Select Case Me.LabelOrientation
                Case LabelOrientations.Angle0, LabelOrientations.Angle180
                    totalW = textW
                    totalH = textH
                Case LabelOrientations.Angle90, LabelOrientations.Angle270
                    totalW = textH
                    totalH = textW
            End Select
            Dim totalX As Single = 0
            Dim totalY As Single = 0

            ' Each offset is the near padding plus all of the free space (for right or bottom) or
            ' half of it (for center). Math.Max keeps the text from starting before the padding
            ' when it is larger than the box. Example, MiddleCenter in a 120x25 box with 5-pixel
            ' padding and 60x15 text: X = 5 + (120 - 10 - 60) / 2 = 30, and Y = 5 + (25 - 10 - 15)
            ' / 2 = 5.
            Select Case Me.TextAlignment
                Case ContentAlignment.TopLeft
                    totalX = Me.Padding.Left
                    totalY = Me.Padding.Top
                Case ContentAlignment.TopCenter
                    totalY = Me.Padding.Top
                    totalX = Math.Max(Me.Padding.Left, Me.Padding.Left + (tWidth - Me.Padding.Left - Me.Padding.Right - totalW) / 2)
                Case ContentAlignment.TopRight
                    totalX = Math.Max(Me.Padding.Left, Me.Padding.Left + (tWidth - Me.Padding.Left - Me.Padding.Right - totalW))
                    totalY = Me.Padding.Top
                Case ContentAlignment.MiddleLeft
                    totalX = Me.Padding.Left
                    totalY = Math.Max(Me.Padding.Top, Me.Padding.Top + (tHeight - Me.Padding.Top - Me.Padding.Bottom - totalH) / 2)
                Case ContentAlignment.MiddleRight
                    totalX = Math.Max(Me.Padding.Left, Me.Padding.Left + (tWidth - Me.Padding.Left - Me.Padding.Right - totalW))
                    totalY = Math.Max(Me.Padding.Top, Me.Padding.Top + (tHeight - Me.Padding.Top - Me.Padding.Bottom - totalH) / 2)
                Case ContentAlignment.MiddleCenter
                    totalX = Math.Max(Me.Padding.Left, Me.Padding.Left + (tWidth - Me.Padding.Left - Me.Padding.Right - totalW) / 2)
                    totalY = Math.Max(Me.Padding.Top, Me.Padding.Top + (tHeight - Me.Padding.Top - Me.Padding.Bottom - totalH) / 2)
                Case ContentAlignment.BottomLeft
                    totalX = Me.Padding.Left
                    totalY = Math.Max(Me.Padding.Top, Me.Padding.Top + (tHeight - Me.Padding.Top - Me.Padding.Bottom - totalH))
                Case ContentAlignment.BottomCenter
                    totalX = Math.Max(Me.Padding.Left, Me.Padding.Left + (tWidth - Me.Padding.Left - Me.Padding.Right - totalW) / 2)
                    totalY = Math.Max(Me.Padding.Top, Me.Padding.Top + (tHeight - Me.Padding.Top - Me.Padding.Bottom - totalH))
                Case ContentAlignment.BottomRight
                    totalX = Math.Max(Me.Padding.Left, Me.Padding.Left + (tWidth - Me.Padding.Left - Me.Padding.Right - totalW))
                    totalY = Math.Max(Me.Padding.Top, Me.Padding.Top + (tHeight - Me.Padding.Top - Me.Padding.Bottom - totalH))
            End Select
            ' DrawString runs in the rotated frame. At 90 and 270 degrees that frame's x axis lies
            ' along the screen's vertical axis, so the two coordinates are swapped.
            Select Case Me.LabelOrientation
                Case LabelOrientations.Angle0, LabelOrientations.Angle180
                    textLocation = New PointF(totalX, totalY)
                Case LabelOrientations.Angle90, LabelOrientations.Angle270
                    textLocation = New PointF(totalY, totalX)
            End Select
        End If

        ''Set Smoothing mode and reset translations
        myG.SmoothingMode = Drawing2D.SmoothingMode.None

        ''Draw the various aspects
        Me.DrawControlBackground(myG, Me.ClientRectangle)
        ' The enum values are degrees, clockwise on screen. Each translation is applied before the
        ' rotation and brings the drawing back inside the client area. At 90 degrees a point (u,
        ' v) lands at screen (tWidth - v, u). At 180 it lands at (tWidth - u, tHeight - v), and at
        ' 270 at (v, tHeight - u).
        myG.RotateTransform(CInt(Me._LabelOrientation))
        Select Case Me._LabelOrientation
            Case LabelOrientations.Angle90
                myG.TranslateTransform(0, -tWidth)
            Case LabelOrientations.Angle180
                myG.TranslateTransform(-tWidth, -tHeight)
            Case LabelOrientations.Angle270
                myG.TranslateTransform(-tHeight, 0)
        End Select
        Dim myBrush As Brush = New SolidBrush(Me.ForeColor)

        ' Uses the same transparency test as BackgroundType. A transparent solid background gets
        ' single-bit grid-fitted text, with no partly blended edge pixels; every other background
        ' gets ClearType.
        If Me._Background.BackColor1 = Color.Transparent AndAlso Me._Background.FillStyle = BackgroundType.FillStyles.Solid Then
            myG.TextRenderingHint = TextRenderingHint.SingleBitPerPixelGridFit
        Else
            myG.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        End If

        myG.DrawString(Me.Text, Me.Font, myBrush, textLocation.X, textLocation.Y)

        ' Clears the rotation and translation so the Graphics is left untransformed once the label
        ' has been drawn.
        myG.ResetTransform()
        myBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Refresh repaints right away, on top of the Invalidate that OnForeColorChanged already
    ''' queues.
    ''' </summary>
    Private Sub RotatedLabel_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        Me.Refresh()
    End Sub

    Private Sub RotatedLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The property name is ignored; any background change, including Reset's "All", just schedules
    ''' a repaint.
    ''' </summary>
    Private Sub _Background_PropertyChanged(ByVal PropertyName As String) Handles _Background.PropertyChanged
        Me.Invalidate()
    End Sub
#End Region

#Region "Custom Classes"
    ''Used to draw the custom background property
    Public Class BackgroundType
        ''Class variables.. set default values here
        Private Const def_SupportTransparency As Boolean = False
        ''' <summary>
        ''' The defaults are instance fields, not constants, because Color values can't be Const.
        ''' The Reset methods and the ShouldSerialize methods both compare against them.
        ''' </summary>
        Private def_BackColor1 As System.Drawing.Color = System.Drawing.Color.Gold
        Private def_BackColor2 As System.Drawing.Color = System.Drawing.Color.DarkGoldenrod
        Private def_FillStyle As FillStyles = FillStyles.Gradient
        Private def_FillGradientStyle As System.Drawing.Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal

        ''Private members to class
        Private _SupportTransparency As Boolean = def_SupportTransparency
        Private _BackColor1 As System.Drawing.Color = def_BackColor1
        Private _BackColor2 As System.Drawing.Color = def_BackColor2
        Private _FillStyle As FillStyles = def_FillStyle
        Private _GradientOrientation As System.Drawing.Drawing2D.LinearGradientMode = def_FillGradientStyle

        ''' <summary>
        ''' The owning control, set only through the Friend constructor. The BackColor1 and
        ''' FillStyle setters call SetTransparencyMode on it.
        ''' </summary>
        Private _ParentCtl As RotatedLabel = Nothing


        Friend Sub New(ByVal Control As RotatedLabel)
            Me._ParentCtl = Control
        End Sub

#Region "BackColor Properties"
        <Description("The background color of the control. Primary color if FillStyle is set to Solid or gradient start color if FillStyle is set to Gradient."), Browsable(True)> _
        Public Property BackColor1() As System.Drawing.Color
            Get
                Return _BackColor1
            End Get
            Set(ByVal Value As System.Drawing.Color)
                Me._BackColor1 = Value
                ' Transparent mode applies only when the fill is solid and BackColor1 is
                ' Transparent. FillStyle's setter tests the same pair, so the result doesn't
                ' depend on which property is set last.
                If Me._BackColor1 = Color.Transparent AndAlso Me._FillStyle = FillStyles.Solid Then
                    Me._ParentCtl.SetTransparencyMode(True)
                Else
                    Me._ParentCtl.SetTransparencyMode(False)
                End If
                RaiseEvent PropertyChanged("BackColor1")
            End Set
        End Property
        Public Sub ResetBackColor1()
            Me.BackColor1 = def_BackColor1
        End Sub
        Public Function ShouldSerializeBackColor1() As Boolean
            Return Not Me.BackColor1.Equals(def_BackColor1)
        End Function

        ''' <summary>
        ''' Only read by DrawControlBackground in gradient mode.
        ''' </summary>
        <Description("The secondary color of the control background when FillStyle is set to Gradient."), Browsable(True)> _
        Public Property BackColor2() As System.Drawing.Color
            Get
                Return _BackColor2
            End Get
            Set(ByVal Value As System.Drawing.Color)
                Me._BackColor2 = Value
                RaiseEvent PropertyChanged("BackColor2")
            End Set
        End Property
        Public Sub ResetBackColor2()
            Me.BackColor2 = def_BackColor2
        End Sub
        Public Function ShouldSerializeBackColor2() As Boolean
            Return Not Me.BackColor2.Equals(def_BackColor2)
        End Function
#End Region

#Region "FillStyle Properties"
        <Description("The FillStyle for the Background of this control."), Browsable(True)> _
        Public Property FillStyle() As FillStyles
            Get
                Return _FillStyle
            End Get
            Set(ByVal Value As FillStyles)
                Me._FillStyle = Value
                If Me._FillStyle = FillStyles.Solid AndAlso Me._BackColor1 = Color.Transparent Then
                    Me._ParentCtl.SetTransparencyMode(True)
                Else
                    Me._ParentCtl.SetTransparencyMode(False)
                End If
                RaiseEvent PropertyChanged("FillStyle")
            End Set
        End Property
        Public Sub ResetFillStyle()
            Me.FillStyle = def_FillStyle
        End Sub

        Public Function ShouldSerializeFillStyle() As Boolean
            Return Not Me.FillStyle.Equals(def_FillStyle)
        End Function

        <Description("The gradient style of the control background when FillStyle is set to Gradient."), Browsable(True)> _
        Public Property FillGradientStyle() As System.Drawing.Drawing2D.LinearGradientMode
            Get
                Return _GradientOrientation
            End Get
            Set(ByVal Value As System.Drawing.Drawing2D.LinearGradientMode)
                Me._GradientOrientation = Value
                RaiseEvent PropertyChanged("FillGradientStyle")
            End Set
        End Property
        Public Sub ResetFillGradientStyle()
            Me.FillGradientStyle = def_FillGradientStyle
        End Sub
        Public Function ShouldSerializeFillGradientStyle() As Boolean
            Return Not Me.FillGradientStyle.Equals(def_FillGradientStyle)
        End Function

#End Region

#Region "Standard Functions"
        ''' <summary>
        ''' Assigns the fields directly rather than through the setters, then raises a single "All"
        ''' notification so the owner repaints once.
        ''' </summary>
        Public Sub Reset()
            Me._BackColor1 = def_BackColor1
            Me._BackColor2 = def_BackColor2
            Me._FillStyle = def_FillStyle
            Me._GradientOrientation = def_FillGradientStyle

            RaiseEvent PropertyChanged("All")
        End Sub

        ''' <summary>
        ''' Returns True as soon as any one of the four fill settings differs from its default, so
        ''' the designer writes out Background only when it has been customized.
        ''' </summary>
        Public Function ShouldSerialize() As Boolean
            If Me._BackColor1.Equals(def_BackColor1) AndAlso _
               Me._BackColor2.Equals(def_BackColor2) AndAlso _
               Me._FillStyle.Equals(def_FillStyle) AndAlso _
               Me._GradientOrientation.Equals(def_FillGradientStyle) Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' The text shown on the collapsed Background row of the property grid.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "(Background)"
        End Function
#End Region

        ''' <summary>
        ''' Solid fills with BackColor1 only. Gradient blends BackColor1 into BackColor2.
        ''' </summary>
        Enum FillStyles
            Solid = 0
            Gradient = 1
        End Enum

        ''' <summary>
        ''' Handled by the owning control through its WithEvents field.
        ''' </summary>
        Public Event PropertyChanged(ByVal PropertyName As String)
    End Class
    ''Expandable BackColor Type
    Public Class BackgroundTypeConverter
        Inherits TypeConverter
        ''' <summary>
        ''' Returning True tells the property grid this value can be expanded.
        ''' </summary>
        Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overloads Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
            ByVal value As Object, _
            ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection

            ' Ignores value and attributes and lists every property of BackgroundType, which the
            ' grid then edits on the instance being shown.
            Return TypeDescriptor.GetProperties(GetType(BackgroundType))

        End Function
    End Class
    ''Rotation angles of the label
    Public Enum LabelOrientations
        ''' <summary>
        ''' Each value is an angle in degrees that ReDraw passes straight to RotateTransform through
        ''' CInt, so values must stay whole multiples of 90.
        ''' </summary>
        Angle0 = 0
        Angle90 = 90
        Angle180 = 180
        Angle270 = 270
    End Enum

#End Region

End Class
