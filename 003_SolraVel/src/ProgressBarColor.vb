''' <summary>
''' A progress bar that paints its Value itself, as a bar in Color. Rec is the bar's rectangle
''' inside the two-pixel border; with DrawEveryFrame the bar is painted again on every frame.
''' </summary>
Public Class ProgressBarColor
    Inherits ProgressBar

    Public Property Color As Color = Color.Blue
    Public Property DrawEveryFrame As Boolean
    Public Property Rec As Rectangle

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Rec = New Rectangle(0, 0, CInt(Width * (Value - Minimum) / Math.Max(1, Maximum - Minimum)) - 4, Height - 4)
        e.Graphics.Clear(BackColor)
        If Rec.Width > 0 Then
            Using brush As New SolidBrush(Color)
                e.Graphics.FillRectangle(brush, 2, 2, Rec.Width, Rec.Height)
            End Using
        End If
        If DrawEveryFrame Then Invalidate()
    End Sub
End Class
