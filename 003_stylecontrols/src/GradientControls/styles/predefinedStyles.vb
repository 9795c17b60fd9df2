' Supplies ready-made gradient styles. Each style is held in a private module field and filled in
' the first time its property is read. Every getter adds two stops at 0 and 1 with a pair of
' colors, sets the angle, and then returns that same instance on every later call. Any change a
' caller makes to a returned style is therefore seen by every other caller.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing
Namespace GradientControls.styles
    Public Module PredefinedStyles
        Private _buttonPressed As New style

        Public ReadOnly Property buttonPressed As style
            Get
                ' A new style starts with lists of capacity 0, and the first Add raises Capacity
                ' above zero, so this setup runs only once per field; clearing the list later does
                ' not repeat it.
                If _buttonPressed.GradientPositions.Capacity = 0 Then
                    _buttonPressed.GradientPositions.Add(0.0F)
                    _buttonPressed.GradientPositions.Add(1.0F)
                    _buttonPressed.GradientColorArray.Add(Color.Gray)
                    _buttonPressed.GradientColorArray.Add(Color.Black)
                    ' 270 runs the same gray-to-black blend in the opposite direction to
                    ' ButtonNormal's 90.
                    _buttonPressed.GradientAngle = 270
                End If
                Return _buttonPressed
            End Get
        End Property


        Private _buttonNormal As New style
        Public ReadOnly Property ButtonNormal As style
            Get
                If _buttonNormal.GradientPositions.Capacity = 0 Then
                    _buttonNormal.GradientPositions.Add(0.0F)
                    _buttonNormal.GradientPositions.Add(1.0F)
                    _buttonNormal.GradientColorArray.Add(Color.Gray)
                    _buttonNormal.GradientColorArray.Add(Color.Black)
                    _buttonNormal.GradientAngle = 90
                End If
                Return _buttonNormal
            End Get
        End Property

        Private _buttonEnter As New style
        Public ReadOnly Property ButtonEnter As style
            Get
                If _buttonEnter.GradientPositions.Capacity = 0 Then
                    _buttonEnter.GradientPositions.Add(0.0F)
                    _buttonEnter.GradientPositions.Add(1.0F)
                    ' This matches ButtonNormal except that the first color is LightGray.
                    _buttonEnter.GradientColorArray.Add(Color.LightGray)
                    _buttonEnter.GradientColorArray.Add(Color.Black)
                    _buttonEnter.GradientAngle = 90
                End If
                Return _buttonEnter
            End Get
        End Property

        Private _labelNormal As New style
        Public ReadOnly Property LabelNormal As style
            Get
                If _labelNormal.GradientPositions.Capacity = 0 Then
                    _labelNormal.GradientPositions.Add(0.0F)
                    _labelNormal.GradientPositions.Add(1.0F)
                    _labelNormal.GradientColorArray.Add(Color.Silver)
                    _labelNormal.GradientColorArray.Add(Color.White)
                    ' Angle 0 lays the silver-to-white blend horizontally instead of vertically.
                    _labelNormal.GradientAngle = 0
                End If
                Return _labelNormal
            End Get
        End Property

        Private _baseStyle As New style
        <DescriptionAttribute("this is a base vertical black to white style to start off with.")>
        Public ReadOnly Property BaseStyle As style
            Get
                If _baseStyle.GradientPositions.Capacity = 0 Then
                    _baseStyle.GradientPositions.Add(0.0F)
                    _baseStyle.GradientPositions.Add(1.0F)
                    _baseStyle.GradientColorArray.Add(Color.Black)
                    _baseStyle.GradientColorArray.Add(Color.White)
                End If
                Return _baseStyle
            End Get
        End Property
    End Module
End Namespace
