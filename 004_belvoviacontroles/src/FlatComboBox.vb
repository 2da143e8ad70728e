''' <summary>
''' ComboBox drawn flat: after the system paints it, a one-pixel grey frame and a flat drop-down
''' button with a small arrow are drawn over the 3-D edges.
''' </summary>
Public Class FlatComboBox
    Inherits ComboBox

    Private Const WM_PAINT As Integer = &HF

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PAINT AndAlso DropDownStyle <> ComboBoxStyle.Simple Then
            Using g As Graphics = Graphics.FromHwnd(Handle)
                Dim ancho As Integer = SystemInformation.VerticalScrollBarWidth
                Dim boton As New Rectangle(Width - ancho - 1, 1, ancho, Height - 2)
                g.FillRectangle(If(Enabled, Brushes.WhiteSmoke, SystemBrushes.Control), boton)
                Dim cx As Integer = boton.Left + boton.Width \ 2
                Dim cy As Integer = boton.Top + boton.Height \ 2
                g.FillPolygon(If(Enabled, Brushes.DimGray, Brushes.DarkGray), New Point() {New Point(cx - 3, cy - 1), New Point(cx + 4, cy - 1), New Point(cx, cy + 3)})
                g.DrawRectangle(Pens.DarkGray, 0, 0, Width - 1, Height - 1)
            End Using
        End If
    End Sub
End Class
