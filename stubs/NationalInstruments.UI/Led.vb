' Stand-in for National Instruments Measurement Studio's NationalInstruments.UI (Led, its
' Boolean base, LedStyle and ActionEventArgs), which no package registry serves. Only the
' members that frmMain uses: a round LED drawn in the colour of its state, which a click
' toggles, raising StateChanged on every change of Value.

Namespace Global.NationalInstruments.UI

    ''' <summary>
    ''' Only Round3D exists here, and OnPaint ignores LedStyle, so every LED is drawn as a round
    ''' shaded lamp; the library's enum also has flat and square styles.
    ''' </summary>
    Public Enum LedStyle
        Round3D
    End Enum

    Public Class ActionEventArgs
        Inherits EventArgs
    End Class

End Namespace

Namespace Global.NationalInstruments.UI.WindowsForms

    Public Class [Boolean]
        Inherits Control
        Implements ComponentModel.ISupportInitialize

        Dim booValue As Boolean
        Dim clrOnColor As Color = Color.Lime
        Dim clrOffColor As Color = Color.DarkGreen

        Public Event StateChanged(ByVal sender As Object, ByVal e As ActionEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Value As Boolean
            Get
                Return booValue
            End Get
            Set(ByVal booNewValue As Boolean)
                If booNewValue <> booValue Then
                    booValue = booNewValue
                    Invalidate()
                    RaiseEvent StateChanged(Me, New ActionEventArgs())
                End If
            End Set
        End Property

        Public Property OnColor As Color
            Get
                Return clrOnColor
            End Get
            Set(ByVal clrNewColor As Color)
                clrOnColor = clrNewColor
                Invalidate()
            End Set
        End Property

        Public Property OffColor As Color
            Get
                Return clrOffColor
            End Get
            Set(ByVal clrNewColor As Color)
                clrOffColor = clrNewColor
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Value = Not Value
        End Sub

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

    Public Class Led
        Inherits [Boolean]

        Public Property LedStyle As LedStyle = LedStyle.Round3D

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

            Dim rctLed As New Rectangle(3, 3, Width - 7, Height - 7)

            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Using brsLed As New SolidBrush(If(Value, OnColor, OffColor)), brsShine As New SolidBrush(Color.FromArgb(90, Color.White))
                e.Graphics.FillEllipse(brsLed, rctLed)
                e.Graphics.FillEllipse(brsShine, rctLed.X + rctLed.Width \ 4, rctLed.Y + rctLed.Height \ 5, rctLed.Width \ 3, rctLed.Height \ 4)
            End Using
            e.Graphics.DrawEllipse(Pens.DimGray, rctLed)

        End Sub

    End Class

End Namespace
