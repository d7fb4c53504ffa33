''' <summary>
''' A panel that paints a gradient from BackColor to BackColor2 in the LinearGradientMode direction,
''' with a 1-pixel line on each side in its Border colour (Color.Empty or Transparent draws none).
''' </summary>
Public Class CyvivioPanel
    Inherits System.Windows.Forms.Panel
    Public Property BackColor2 As Color = Color.White
    Public Property BorderTop As Color
    Public Property BorderBottom As Color
    Public Property BorderLeft As Color
    Public Property BorderRight As Color
    Public Property LinearGradientMode As System.Drawing.Drawing2D.LinearGradientMode

    Public Sub New()
        ResizeRedraw = True
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        If ClientRectangle.Width < 1 Or ClientRectangle.Height < 1 Then Exit Sub
        Using b As New System.Drawing.Drawing2D.LinearGradientBrush(ClientRectangle, BackColor, BackColor2, LinearGradientMode)
            e.Graphics.FillRectangle(b, ClientRectangle)
        End Using
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim w As Integer = ClientSize.Width - 1, h As Integer = ClientSize.Height - 1
        DrawBorder(e.Graphics, BorderTop, 0, 0, w, 0)
        DrawBorder(e.Graphics, BorderBottom, 0, h, w, h)
        DrawBorder(e.Graphics, BorderLeft, 0, 0, 0, h)
        DrawBorder(e.Graphics, BorderRight, w, 0, w, h)
        MyBase.OnPaint(e)
    End Sub

    Private Sub DrawBorder(ByVal g As Graphics, ByVal c As Color, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        If c.A = 0 Then Exit Sub
        Using p As New Pen(c)
            g.DrawLine(p, x1, y1, x2, y2)
        End Using
    End Sub
End Class

''' <summary>
''' The same panel; it derives from CyvivioPanel so that an AlteaPanel can fill a CyvivioPanel field
''' (Billing.AltCash).
''' </summary>
Public Class AlteaPanel
    Inherits CyvivioPanel
End Class
