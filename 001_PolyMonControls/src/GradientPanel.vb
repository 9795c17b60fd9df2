' Draws a rectangular or rounded panel filled with a solid colour or a two-colour linear gradient
' and outlined with an optional border. Appearance lives in two nested objects, BorderType and
' BackgroundType, which raise PropertyChanged whenever a setting changes. The panel handles those
' events by invalidating itself, so every change ends in OnPaint, which rebuilds the outline path,
' fills it and strokes it. The matching converters and the ResetX/ShouldSerializeX methods let the
' designer show each object as an expandable group and persist only values that differ from their
' defaults.
Imports System.Drawing.Drawing2D, System.ComponentModel
<System.ComponentModel.Designer("System.Windows.Forms.Design.ParentControlDesigner,System.Design", GetType(System.ComponentModel.Design.IDesigner))> _
<ToolboxBitmap(GetType(GradientPanel), "GradientPanel.bmp")> Partial Public Class GradientPanel

    '********************************************************************
    '* GradientPanel.
    '********************************************************************

    Const def_Width As Integer = 200
    Const def_Height As Integer = 80

    ''' <summary>
    ''' WithEvents wires the Handles clauses below, so replacing this object through the Border
    ''' property detaches the old instance and attaches the new one automatically.
    ''' </summary>
    Private WithEvents _Border As GradientPanel.BorderType
    Private WithEvents _Background As GradientPanel.BackgroundType
    ''' <summary>
    ''' Any border change, including the "All" raised by Reset, repaints the control; the property
    ''' name is not inspected.
    ''' </summary>
    Private Sub _Border_PropertyChanged(ByVal PropertyName As String) Handles _Border.PropertyChanged
        Me.Invalidate()
    End Sub
    ''User changed some property of an object in the background class.
    Private Sub _Background_PropertyChanged(ByVal PropertyName As String) Handles _Background.PropertyChanged
        Me.Invalidate()
    End Sub
    ''Hide these properties
    <Browsable(False)> Public Shadows Property BackColor As System.Drawing.Color
        Get
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property
    <Browsable(False)> Public Shadows Property BackgroundImage As System.Drawing.Color
        Get
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property
    <Browsable(False)> Public Shadows Property BackgroundImageLayout As System.Drawing.Color
        Get
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property
    ''' <summary>
    ''' Hidden together with the other base appearance members because the border is drawn in
    ''' UpdateLayout from the Border settings.
    ''' </summary>
    <Browsable(False)> Public Shadows Property BorderStyle As System.Windows.Forms.BorderStyle
        Get
        End Get
        Set(ByVal value As System.Windows.Forms.BorderStyle)
        End Set
    End Property

    ''' <summary>
    ''' Set up the properties of the base control.
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        InitializeComponent()
        ' Double buffering with AllPaintingInWmPaint paints background and foreground in one
        ' buffered pass, which keeps the gradient from flickering during redraws.
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' ResizeRedraw forces a full repaint on resize; without it the rounded corners and
        ' gradient would not be recomputed for the new client size.
        SetStyle(ControlStyles.ResizeRedraw, True)
        ' UserPaint makes the control paint itself through OnPaint rather than leaving painting to
        ' the system.
        SetStyle(ControlStyles.UserPaint, True)
        Size = New System.Drawing.Size(def_Width, def_Height)
        ' The border keeps a reference to this control so its Radius setter can clamp against the
        ' current client rectangle.
        _Border = New GradientPanel.BorderType(Me)
        _Background = New GradientPanel.BackgroundType
    End Sub
    ''' <summary>
    ''' Border object access.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Appearance")> _
    <TypeConverter(GetType(GradientPanel.BorderTypeConverter))> _
    <Description("The panel border appearance.")> _
    Public Property Border() As GradientPanel.BorderType
        Get
            Return _Border
        End Get
        Set(ByVal Value As GradientPanel.BorderType)
            ' The new object replaces the old one entirely, and its later changes invalidate the
            ' panel through the WithEvents handler.
            _Border = Value
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' ResetBorder and ShouldSerializeBorder follow the designer naming convention for the Border
    ''' property: Reset restores the defaults, and ShouldSerialize makes the designer write code
    ''' only when a member differs from its default.
    ''' </summary>
    Public Sub ResetBorder()
        _Border.Reset()
    End Sub
    Public Function ShouldSerializeBorder() As Boolean
        Return _Border.ShouldSerialize
    End Function

    ''' <summary>
    ''' Background object access.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Appearance")> _
    <TypeConverter(GetType(GradientPanel.BackgroundTypeConverter))> _
    <Description("The panel background appearance.")> _
    Public Property Background() As GradientPanel.BackgroundType
        Get
            Return _Background
        End Get
        Set(ByVal Value As GradientPanel.BackgroundType)
            _Background = Value
            Me.Invalidate()
        End Set
    End Property
    Public Sub ResetBackground()
        _Background.Reset()
    End Sub
    Public Function ShouldSerializeBackground() As Boolean
        Return _Background.ShouldSerialize
    End Function

    ''' <summary>
    ''' On Paint render the control population.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The base paint runs first, then the outline and fill are drawn over it on the same
        ' Graphics.
        MyBase.OnPaint(e)
        ' The whole appearance is recomputed on every paint from the current Border, Background
        ' and client size; nothing is cached between paints.
        UpdateLayout(e.Graphics)
    End Sub

    ''' <summary>
    ''' Appearance of the back screen.
    ''' </summary>
    ''' <param name="myG"></param>
    ''' <remarks></remarks>
    Private Sub UpdateLayout(ByRef myG As Graphics)
        ' High-quality smoothing antialiases the arcs of rounded corners and the edges of the
        ' fill.
        myG.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim borderRadiusD As Single
        Dim borderWidthD As Single
        Dim rectD As Rectangle
        Dim GradientPathD As GraphicsPath
        Dim Offset As Single
        Dim Diameter As Single
        Dim Left As Single
        Dim Top As Single
        Dim Width As Single
        Dim Height As Single

        'Retrieve the properties of the panel.
        borderRadiusD = _Border.Radius
        borderWidthD = _Border.Width
        ' Local copies are clamped below so the stored Radius is not changed by drawing a small
        ' panel.
        rectD = Me.ClientRectangle

        'Set corner radii to avoid overlapping
        If rectD.Height < (borderRadiusD + borderWidthD) * 2 Then borderRadiusD = rectD.Height \ 2 - borderWidthD
        ' The same clamp applies to the width and runs after the height clamp, so the smaller of
        ' the two limits wins.
        If rectD.Width < (borderRadiusD + borderWidthD) * 2 Then borderRadiusD = rectD.Width \ 2 - borderWidthD
        Diameter = borderRadiusD * 2

        'Create the outline
        GradientPathD = New GraphicsPath
        ' Offset shrinks the outline by two pixels on the right and bottom, on top of the border
        ' width.
        Offset = 2
        ' Moving the path in by half the border width makes a centred pen stroke start at the
        ' client edge. With a 200x80 client and width 1, the outline runs from (0.5, 0.5) with
        ' size 197x77.
        Left = rectD.X + borderWidthD / 2
        Top = rectD.Y + borderWidthD / 2
        Width = rectD.Width - Offset - borderWidthD
        Height = rectD.Height - Offset - borderWidthD

        'Outline square corners.
        If borderRadiusD <= 0 Then
            ' Four straight sides joined into a closed rectangle when the clamped radius is zero
            ' or negative.
            GradientPathD.AddLine(Left, Top, Left + Width, Top)
            GradientPathD.AddLine(Left + Width, Top, Left + Width, Top + Height)
            GradientPathD.AddLine(Left + Width, Top + Height, Left, Top + Height)
            GradientPathD.AddLine(Left, Top + Height, Left, Top)
            GradientPathD.CloseFigure()

            'Outline rounded corners.
        Else
            ' Arcs go clockwise from the top-left corner: 180° at top-left, 270° at top-right, 0°
            ' at bottom-right and 90° at bottom-left, each sweeping 90° within a Diameter-sized
            ' square.
            GradientPathD.AddArc(Left, Top, Diameter, Diameter, 180, 90)
            ' A straight edge is added only when the side is longer than one diameter. When the
            ' arcs meet, the next arc joins the previous one directly, so no zero-length or
            ' reversed line is added.
            If Diameter < Width Then GradientPathD.AddLine(Left + borderRadiusD, Top, Left + Width - borderRadiusD, Top)
            GradientPathD.AddArc(Left + (Width - Diameter), Top, Diameter, Diameter, 270, 90)
            If Diameter < Height Then GradientPathD.AddLine(Left + Width, Top + borderRadiusD, Left + Width, Top + Height - borderRadiusD)
            GradientPathD.AddArc(Left + (Width - Diameter), Top + (Height - Diameter), Diameter, Diameter, 360, 90)
            If Diameter < Width Then GradientPathD.AddLine(Left + Width - borderRadiusD, Top + Height, Left + borderRadiusD, Top + Height)
            GradientPathD.AddArc(Left, Top + (Height - Diameter), Diameter, Diameter, 90, 90)
            If Diameter < Height Then GradientPathD.AddLine(Left, Top + Height - borderRadiusD, Left, Top + borderRadiusD)
            ' CloseFigure joins the last arc back to the first so the fill and the stroke form one
            ' closed shape.
            GradientPathD.CloseFigure()
        End If

        'Fill the path.
        If _Background.FillStyle = BackgroundType.FillStyles.Gradient Then
            Dim brushD As LinearGradientBrush
            ' The brush rectangle adds Offset back, so the gradient runs slightly past the path
            ' and reaches its end colour at the edges. The LinearGradientBrush constructor rejects
            ' a zero width or height, so a panel no wider or taller than its border gets 1.
            brushD = New LinearGradientBrush(New Rectangle(CInt(Left), CInt(Top), Math.Max(1, CInt(Width + Offset)), Math.Max(1, CInt(Height + Offset))), _Background.BackColor1, _Background.BackColor2, _Background.FillGradientStyle)
            ' With the default horizontal mode, BackColor1 appears at the left and blends into
            ' BackColor2 at the right.
            myG.FillPath(brushD, GradientPathD)
            brushD.Dispose()
        Else
            ' Solid fill uses only BackColor1; BackColor2 and FillGradientStyle are ignored in
            ' this mode.
            Using brushD As New SolidBrush(_Background.BackColor1)
                myG.FillPath(brushD, GradientPathD)
            End Using
        End If

        'Outline the path.
        If _Border.Width > 0 Then
            ' The test reads the stored Width, so a zero or negative width draws no border at all,
            ' while the outline geometry still subtracts that width.
            Dim penD As System.Drawing.Pen
            penD = New Pen(_Border.Color, _Border.Width)
            ' A centred pen puts half the stroke outside the path, which the half-width inset
            ' above keeps within the client area.
            penD.Alignment = PenAlignment.Center
            myG.DrawPath(penD, GradientPathD)
            penD.Dispose()
        End If
        ' The brush, pen and path are GDI+ objects created on every paint, so each is disposed as
        ' soon as it has been drawn.
        GradientPathD.Dispose()
    End Sub

    '****************************************************************************
    '*  Sub definitions for Panel Border & background parameters
    '*  Borders may change so use a handler.
    '****************************************************************************
    Public Class BorderType
        ' Definitions
        Private def_BorderWidth As Integer = 1
        ''' <summary>
        ''' Defaults of width 1, radius 5 and black are the values Reset restores and
        ''' ShouldSerialize compares against.
        ''' </summary>
        Private def_BorderRadius As Integer = 5
        Private def_BorderColor As Color = Drawing.Color.Black
        Private _BorderWidth As Integer
        Private _BorderRadius As Integer
        Private _BorderColor As Color
        Private _ParentControl As Control = Nothing

        Public Delegate Sub PropertyChangedEventHandler(ByVal PropertyName As String)
        Public Event PropertyChanged As PropertyChangedEventHandler

        ''' <summary>
        ''' The owning control is required; the Radius setter dereferences it without a null check.
        ''' </summary>
        Friend Sub New(ByRef Control As Control)
            _ParentControl = Control
            _BorderWidth = def_BorderWidth
            _BorderRadius = def_BorderRadius
            _BorderColor = def_BorderColor
        End Sub

        '***********************************************************************
        '*  Border width.
        '***********************************************************************
        <Description("The border thickness. Use a zero value to hide border.")> _
            Public Property Width() As Integer
            Get
                Return _BorderWidth
            End Get
            Set(ByVal Value As Integer)
                ' The width is stored without a range check and without re-clamping the radius;
                ' UpdateLayout applies the size limits at paint time.
                _BorderWidth = Value
                RaiseEvent PropertyChanged("Width")
            End Set
        End Property
        Public Sub ResetWidth()
            Width = def_BorderWidth
        End Sub
        Public Function ShouldSerializeWidth() As Boolean
            ' The value is saved only when it differs from the default, so a default border adds
            ' no designer code.
            Return Width.Equals(def_BorderWidth) = False
        End Function
        '***********************************************************************
        '*  Border radius.
        '*  Cannot exceed a half width.
        '***********************************************************************
        <Description("The radius of the rounded corners. Use a zero value for square corners.")> _
        Public Property Radius() As Integer
            Get
                Return _BorderRadius
            End Get
            Set(ByVal Value As Integer)
                ' Clamping uses the client size and border width at the moment of assignment, so a
                ' later resize is handled only by the paint-time clamp.
                _BorderRadius = Value
                'Limit radius
                With _ParentControl.ClientRectangle
                    ' Example: a client height of 20 with width 1 and radius 15 gives 20 < 32, so
                    ' the radius becomes 20 \ 2 - 1 = 9.
                    If .Height < (_BorderRadius + _BorderWidth) * 2 Then _BorderRadius = .Height \ 2 - _BorderWidth
                    If .Width < (_BorderRadius + _BorderWidth) * 2 Then _BorderRadius = .Width \ 2 - _BorderWidth
                End With
                ' Negative radii, given or left by the limit, are treated as square corners.
                If _BorderRadius < 0 Then _BorderRadius = 0
                RaiseEvent PropertyChanged("Radius")
            End Set
        End Property
        Public Sub ResetRadius()
            Radius = def_BorderRadius
        End Sub
        Public Function ShouldSerializeRadius() As Boolean
            Return Radius.Equals(def_BorderRadius) = False
        End Function

        '***********************************************************************
        '*  Border color.
        '***********************************************************************
        <Description("The border color.")> _
        Public Property Color() As Color
            Get
                Return _BorderColor
            End Get
            Set(ByVal Value As Color)
                _BorderColor = Value
                RaiseEvent PropertyChanged("Color")
            End Set
        End Property
        Public Sub ResetColor()
            Color = def_BorderColor
        End Sub
        Public Function ShouldSerializeColor() As Boolean
            Return Color.Equals(def_BorderColor) = False
        End Function

        '***********************************************************************
        '*  Various
        '***********************************************************************
        'Reset method used by designer.
        Public Sub Reset()
            ' Fields are set directly rather than through the properties, so one "All"
            ' notification is raised instead of three, and the radius is not clamped here.
            _BorderWidth = def_BorderWidth
            _BorderRadius = def_BorderRadius
            _BorderColor = def_BorderColor
            RaiseEvent PropertyChanged("All")
        End Sub
        ' Bang designer with all the reset methods.
        Public Function ShouldSerialize() As Boolean
            ' The border is persisted when any of its three members differs from its default.
            If ShouldSerializeWidth() OrElse ShouldSerializeRadius() OrElse ShouldSerializeColor() Then Return True
            Return False
        End Function
        Public Overrides Function ToString() As String
            ' This fixed text is what the property grid shows on the collapsed Border row.
            Return "(Border)"
        End Function
    End Class
    '****************************************************************************
    '*  Special converter to basically turn off this sub-object.
    '****************************************************************************
    Public Class BorderTypeConverter
        Inherits TypeConverter

        ''' <summary>
        ''' Returning True makes the property grid show Border as an expandable node.
        ''' </summary>
        Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
            ' Child properties come from the BorderType type rather than the instance passed in,
            ' so the grid lists its public properties, including their Description attributes.
            Return TypeDescriptor.GetProperties(GetType(BorderType))
        End Function
    End Class
    '****************************************************************************
    '*  Background options.
    '****************************************************************************
    Public Class BackgroundType
        ' Definitions
        Public Enum FillStyles
            Solid
            Gradient
        End Enum
        Private def_BackColor1 As Color = Color.Red
        Private def_BackColor2 As Color = System.Drawing.Color.Gold
        ''' <summary>
        ''' A new panel starts as a horizontal red-to-gold gradient.
        ''' </summary>
        Private def_FillStyle As FillStyles = FillStyles.Gradient
        Private def_FillGradientStyle As LinearGradientMode = LinearGradientMode.Horizontal
        Private _BackColor1 As Color
        Private _BackColor2 As Color
        Private _FillStyle As FillStyles
        Private _FillGradientStyle As LinearGradientMode

        Public Delegate Sub PropertyChangedEventHandler(ByVal PropertyName As String)
        Public Event PropertyChanged As PropertyChangedEventHandler

        ''' <summary>
        ''' Unlike BorderType, the background needs no owner, because none of its values depends on
        ''' the control's size.
        ''' </summary>
        Friend Sub New()
            _BackColor1 = def_BackColor1
            _BackColor2 = def_BackColor2
            _FillStyle = def_FillStyle
            _FillGradientStyle = def_FillGradientStyle
        End Sub
        
        '***********************************************************************
        '*  Back Color 1
        '***********************************************************************
        Public Property BackColor1() As Color
            Get
                Return _BackColor1
            End Get
            Set(ByVal Value As Color)
                ' Each setter raises its own property name, and the panel repaints whatever that
                ' name is.
                _BackColor1 = Value
                RaiseEvent PropertyChanged("BackColor1")
            End Set
        End Property
        Public Sub ResetBackColor1()
            BackColor1 = def_BackColor1
        End Sub
        Public Function ShouldSerializeBackColor1() As Boolean
            Return BackColor1.Equals(def_BackColor1) = False
        End Function
        '***********************************************************************
        '*  Back Color 2
        '***********************************************************************
        Public Property BackColor2() As Color
            Get
                Return _BackColor2
            End Get
            Set(ByVal Value As Color)
                _BackColor2 = Value
                RaiseEvent PropertyChanged("BackColor2")
            End Set
        End Property
        Public Sub ResetBackColor2()
            BackColor2 = def_BackColor2
        End Sub
        Public Function ShouldSerializeBackColor2() As Boolean
            Return BackColor2.Equals(def_BackColor2) = False
        End Function
        '***********************************************************************
        '*  Fill style:  Solid, gradient
        '***********************************************************************
        Public Property FillStyle() As FillStyles
            Get
                Return _FillStyle
            End Get
            Set(ByVal Value As FillStyles)
                _FillStyle = Value
                RaiseEvent PropertyChanged("FillStyle")
            End Set
        End Property
        Public Sub ResetFillStyle()
            FillStyle = def_FillStyle
        End Sub
        Public Function ShouldSerializeFillStyle() As Boolean
            Return FillStyle.Equals(def_FillStyle) = False
        End Function
        '***********************************************************************
        '*  Fill gradient style.
        '***********************************************************************
        Public Property FillGradientStyle() As LinearGradientMode
            Get
                Return _FillGradientStyle
            End Get
            Set(ByVal Value As LinearGradientMode)
                _FillGradientStyle = Value
                RaiseEvent PropertyChanged("FillGradientStyle")
            End Set
        End Property
        Public Sub ResetFillGradientStyle()
            FillGradientStyle = def_FillGradientStyle
        End Sub
        Public Function ShouldSerializeFillGradientStyle() As Boolean
            Return FillGradientStyle.Equals(def_FillGradientStyle) = False
        End Function
        '***********************************************************************
        '*  Various
        '***********************************************************************
        'Reset method used by designer.
        Public Sub Reset()
            ' As in BorderType.Reset, the fields are set directly so a single "All" notification
            ' triggers one repaint.
            _BackColor1 = def_BackColor1
            _BackColor2 = def_BackColor2
            _FillStyle = def_FillStyle
            _FillGradientStyle = def_FillGradientStyle
            RaiseEvent PropertyChanged("All")
        End Sub
        ' Bang designer with all the reset methods.  Alternative is enum
        'UITypeEditor in BorderProperty
        Public Function ShouldSerialize() As Boolean
            ' Any of the four members differing from its default causes the whole Background
            ' object to be persisted.
            If ShouldSerializeBackColor1() OrElse ShouldSerializeBackColor2() OrElse ShouldSerializeFillStyle() OrElse ShouldSerializeFillGradientStyle() Then Return True
            Return False
        End Function
        Public Overrides Function ToString() As String
            Return "(Background)"
        End Function
    End Class
    '****************************************************************************
    '*  Special converter to basically turn off this sub-object.
    '****************************************************************************
    Public Class BackgroundTypeConverter
        Inherits TypeConverter

        Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
            ' This works like the border converter: the expandable Background node lists the
            ' properties of BackgroundType.
            Return TypeDescriptor.GetProperties(GetType(BackgroundType))
        End Function
    End Class

End Class
