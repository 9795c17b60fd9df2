Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing
Namespace GradientControls.styles
    ''' <summary>
    ''' Shared, lazily filled styles. Every caller gets the same instance, so changing a returned
    ''' style changes it for all later callers.
    ''' </summary>
    Public Module PredefinedStyles
        Private Dim_buttonPressed As New style

        Public ReadOnly Property buttonPressed As style
            Get
                ' A new style's lists have capacity 0 and it becomes nonzero after the first Add,
                ' so the stops are filled once. Clearing the list later does not refill it. Only
                ' positions are checked; colours are appended to whatever list is present.
                If Dim_buttonPressed.GradientPositions.Capacity = 0 Then
                    Dim_buttonPressed.GradientPositions.Add(0.0F)
                    Dim_buttonPressed.GradientPositions.Add(1.0F)
                    Dim_buttonPressed.GradientColorArray.Add(Color.Gray)
                    Dim_buttonPressed.GradientColorArray.Add(Color.Black)
                    ' Same colours as ButtonNormal, with the angle turned 180 degrees to reverse
                    ' the gradient.
                    Dim_buttonPressed.GradientAngle = 270
                End If
                Return Dim_buttonPressed
            End Get
        End Property


        Private Dim_buttonNormal As New style
        Public ReadOnly Property ButtonNormal As style
            Get
                If Dim_buttonNormal.GradientPositions.Capacity = 0 Then
                    Dim_buttonNormal.GradientPositions.Add(0.0F)
                    Dim_buttonNormal.GradientPositions.Add(1.0F)
                    Dim_buttonNormal.GradientColorArray.Add(Color.Gray)
                    Dim_buttonNormal.GradientColorArray.Add(Color.Black)
                    Dim_buttonNormal.GradientAngle = 90
                End If
                Return Dim_buttonNormal
            End Get
        End Property

        Private Dim_buttonEnter As New style
        Public ReadOnly Property ButtonEnter As style
            Get
                If Dim_buttonEnter.GradientPositions.Capacity = 0 Then
                    Dim_buttonEnter.GradientPositions.Add(0.0F)
                    Dim_buttonEnter.GradientPositions.Add(1.0F)
                    Dim_buttonEnter.GradientColorArray.Add(Color.LightGray)
                    Dim_buttonEnter.GradientColorArray.Add(Color.Black)
                    Dim_buttonEnter.GradientAngle = 90
                End If
                Return Dim_buttonEnter
            End Get
        End Property

        Private Dim_LabelNormal As New style
        Public ReadOnly Property LabelNormal As style
            Get
                If Dim_LabelNormal.GradientPositions.Capacity = 0 Then
                    Dim_LabelNormal.GradientPositions.Add(0.0F)
                    Dim_LabelNormal.GradientPositions.Add(1.0F)
                    Dim_LabelNormal.GradientColorArray.Add(Color.Silver)
                    Dim_LabelNormal.GradientColorArray.Add(Color.White)
                    Dim_LabelNormal.GradientAngle = 0
                End If
                Return Dim_LabelNormal
            End Get
        End Property

        Private Dim_BaseStyle As New style
        <DescriptionAttribute("this is a base vertical black to white style to start off with.")>
        Public ReadOnly Property BaseStyle As style
            Get
                ' No angle is set, so the constructor's 90 applies.
                If Dim_BaseStyle.GradientPositions.Capacity = 0 Then
                    Dim_BaseStyle.GradientPositions.Add(0.0F)
                    Dim_BaseStyle.GradientPositions.Add(1.0F)
                    Dim_BaseStyle.GradientColorArray.Add(Color.Black)
                    Dim_BaseStyle.GradientColorArray.Add(Color.White)
                End If
                Return Dim_BaseStyle
            End Get
        End Property
    End Module
End Namespace
