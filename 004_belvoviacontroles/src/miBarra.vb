' Progress bar control. It draws a bordered outline and fills an inner panel from the left in
' proportion to the current step out of a preset total, with a right-aligned message.
' InicializarBarra must set the total before ActualizarBarra computes the fill width in pintaW and
' repaints. Every handler passes clsError on unchanged and wraps any other exception in the shared
' objError.
Imports belvovia.datos.Excepcion
Imports System.Drawing.Drawing2D

Public Class miBarra

    ''' <summary>
    ''' One error object is reused for every wrapped exception, so each throw overwrites its
    ''' MsgAnexo and Excepcion.
    ''' </summary>
    Protected objError As New clsError
    Protected totalReg As Integer
    Protected pintaL As Short
    Protected pintaW As Short
    Protected miMensa As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub InicializarBarra(ByVal cuantos As Integer)
        ' Call this with the total count before ActualizarBarra, which divides by it.
        totalReg = cuantos
    End Sub

    Public Sub ActualizarBarra(ByVal Valor As Integer, Optional ByVal mensaje As String = "")
        Try
            miMensa = mensaje
            ' A step of zero is drawn as step 1, so the fill never collapses to nothing.
            If Valor = 0 Then Valor = 1
            ' Example: a panel 200 wide with 50 records gives 4 per record, and Valor 10 makes
            ' pintaW 1 + 40 = 41. With totalReg 0 the division gives infinity, the Decimal
            ' conversion throws, and the error comes out as clsError.
            Dim wOne As Decimal = pnBarra.Width / totalReg
            pintaW = pintaL + (wOne * Valor)
            Refresh()
        Catch ex As clsError
            ' Errors already wrapped as clsError are rethrown as they are instead of being wrapped
            ' again.
            Throw ex
        Catch ex As Exception
            objError.MsgAnexo = "MiBarra"
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub miBarra_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            Using omPoly As New GraphicsPath
                omPoly.AddRectangle(New Rectangle(New Point(0, 0), New Size(sender.Width, sender.height)))
                omPoly.CloseFigure()
                Dim ReshapeRegion As New Region(omPoly)
                Dim oldRegion As Region = sender.Region
                ' The region is reset to the full control rectangle, the replaced region is
                ' disposed, and the same path is then stroked as the border.
                sender.Region = ReshapeRegion
                If oldRegion IsNot Nothing Then oldRegion.Dispose()
                Using lapiz As New Pen(Color.FromArgb(&H0, &H9F, &H59), 2)
                    e.Graphics.DrawPath(lapiz, omPoly)
                End Using
            End Using
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.MsgAnexo = "MiBarra"
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub miBarra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            pnBarra.Location = New System.Drawing.Point(2, 2)
            ' Insetting by 2 pixels on each side keeps the 2-pixel border drawn in Paint from
            ' being covered.
            pnBarra.Size = New Size(Me.Width - 4, Me.Height - 4)
            pintaW = 1
            pintaL = 1
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.MsgAnexo = "MiBarra"
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub pnRelleno_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnRelleno.Paint
        Try
            ' The fill runs from the left edge to pintaW at full panel height.
            Dim rRelleno As New Rectangle(0, 0, pintaW, sender.Height)
            Using simboRelleno As New SolidBrush(Color.FromArgb(&H0, &H9F, &H59))
                e.Graphics.FillRectangle(simboRelleno, rRelleno)

                Using myFormat As New StringFormat
                    myFormat.Alignment = StringAlignment.Far
                    Using miFuente As New Font("Verdana", 7, FontStyle.Regular)
                        ' Far alignment at the panel's right edge right-aligns the message, drawn
                        ' with the fill's brush 4 pixels from the top.
                        e.Graphics.DrawString(miMensa, miFuente, simboRelleno, New PointF(sender.width, 4), myFormat)
                    End Using
                End Using
            End Using
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.MsgAnexo = "MiBarra"
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
