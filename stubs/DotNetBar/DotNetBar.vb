' Stand-in for DevComponents DotNetBar, a commercial Windows Forms controls library that no
' registry here serves: only the members that frmSplash uses, doing a control's plain work.
Imports System.Drawing
Imports System.Windows.Forms

Public Enum eCornerType
    Square
End Enum

Public Enum eCircularProgressType
    Dot
End Enum

Public Enum eDotNetBarStyle
    OfficeXP
End Enum

Public Class StyleSettings
    Public Property CornerType As eCornerType
End Class

Public Class LabelX
    Inherits Label

    Public ReadOnly Property BackgroundStyle As New StyleSettings

    Private _textAlignment As StringAlignment

    ' Places the text across the label as the alignment says, centred from top to bottom.
    Public Property TextAlignment As StringAlignment
        Get
            Return _textAlignment
        End Get
        Set(value As StringAlignment)
            _textAlignment = value
            TextAlign = If(value = StringAlignment.Near, ContentAlignment.MiddleLeft, If(value = StringAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight))
        End Set
    End Property
End Class

Namespace Controls

    Public Class CircularProgress
        Inherits Control

        Private _value As Integer

        Public ReadOnly Property BackgroundStyle As New StyleSettings
        Public Property Maximum As Integer
        Public Property IsRunning As Boolean
        Public Property ProgressBarType As eCircularProgressType
        Public Property ProgressColor As Color
        Public Property ProgressTextFormat As String
        Public Property ProgressTextVisible As Boolean
        Public Property Style As eDotNetBarStyle

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = value
                Refresh()
            End Set
        End Property

        ' Paints a circle and, over it, the part that Value is of Maximum, clockwise from the top.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Maximum <= 0 Then Return
            Dim side As Integer = Math.Min(ClientSize.Width, ClientSize.Height) - 20
            Dim circle As New Rectangle((ClientSize.Width - side) \ 2, (ClientSize.Height - side) \ 2, side, side)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Using pen As New Pen(ProgressColor, 8)
                e.Graphics.DrawEllipse(Pens.LightGray, circle)
                e.Graphics.DrawArc(pen, circle, -90, 360.0F * Math.Min(_value, Maximum) / Maximum)
            End Using
        End Sub
    End Class

End Namespace
