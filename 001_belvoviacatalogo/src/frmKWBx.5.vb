' Loads a saved project line into this form, builds a product code, and opens a code dialog.
' lanzame copies the row's columns into the combo boxes and enabled text boxes, sets miRa and
' miNwCode, then brings the form forward and recalculates. codigoOn reads cmbLamasPos and txtL, so
' it only gives a line's code after those boxes are filled.
Option Compare Text

Imports System.Drawing.Text
Imports BELVOVIA.Reports.Products.Models

Partial Public Class frmKWBx
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Acts only when the calling form is named frmProyecto. Any failure, such as a missing column
    ''' or a DBNull value, is shown to the user and can leave the form partly filled.
    ''' </summary>
    Public Sub lanzame(l As DataRow)
        Try
            ' Option Compare Text makes this name comparison case-insensitive.
            If llamado.Name = "frmProyecto" Then
                cmbTipo.SelectedValue = l("MODELO")
                cmbAire.SelectedValue = l("AIRE")
                cmbLamasPos.SelectedValue = l("LAMAS")
                txtL.Text = l("L").ToString
                cmbBocaPosicion.SelectedValue = l("SAKCOMPUERTA")
                cmbTemperatura.SelectedValue = l("TEMPERATURA")
                ' The line's flows go back into their boxes, so the line is calculated again with them.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#0")
                If txtVAB.Enabled Then txtVAB.Text = Format(CInt(l("VAB").ToString), "#0")

                miRa = l("RANURAS")

                ' A value is copied only into an enabled box, and a disabled box keeps its text; a
                ' value that CInt or CDbl cannot convert ends in the catch.
                If txtLWAZU.Enabled Then
                    txtLWAZU.Text = Format(CInt(l("LWA").ToString), "#0")
                End If
                If txtX.Enabled Then
                    txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                End If
                If txtY.Enabled Then
                    txtY.Text = Format(CDbl(l("Y").ToString), "#0.00")
                End If
                If txtVMAX.Enabled Then
                    txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                End If
                If txtATK.Enabled Then
                    txtATK.Text = Format(CDbl(l("ATK").ToString), "#0.0")
                End If
                If txtXKR.Enabled Then
                    txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                End If
                If txtI.Enabled Then
                    txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                End If
                If txtTV.Enabled Then
                    txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                End If
                ' This test must follow the txtL and cmbLamasPos assignments, because codigoOn
                ' builds the code from those boxes when the table has no xTipo column.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                Me.BringToFront()
                ' Calcula runs last, so it sees every box and the chosen code.
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)

        End Try
    End Sub
    Function codigoOn() As String
        Try
            ' For L "1800", 1800 > 1500 gives "B" and padding gives "01800"; for "900", "N" and
            ' "00900". Text that is not an integer makes Integer.Parse throw, and the result is
            ' Nothing.
            codigoOn = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", "KWB", "0",
                                      "ZA", "R0", "ELOX", "L9005", cmbLamasPos.SelectedValue,
                                      IIf(Integer.Parse(txtL.Text) > 1500, "B", "N"),
                                      txtL.Text.PadLeft(5, "0"c), "FV", "E0", "Z0", "BS0")
        Catch ex As Exception
            Return Nothing
        End Try


    End Function
    Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using frm As New frmKWBcode(l)
                frm.ShowDialog()
                ' A false estado throws so the catch returns False, and Using still disposes the
                ' dialog.
                If Not frm.estado Then Throw New Exception

            End Using
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function
End Class
