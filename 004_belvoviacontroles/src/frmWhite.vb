''' <summary>
''' Draws a 2-pixel border in a fixed color just inside the pnTotal panel on every repaint, and
''' shows any drawing error in a message box.
''' </summary>
Public Class frmWhite

    Private Sub pn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnTotal.Paint
        Try
            Using borde As New Pen(Color.FromArgb(&H0, &H9F, &H59), 2)
                e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
