' Handles the form's toolbar: delete asks for confirmation before removing the current grid row
' from dtAlmacen and closes the form once no rows remain, while the print and exit items run
' printing or close the form.
Option Compare Text

Partial Public Class frmAlmDif
    Inherits belvovia.controles.frmBaseA

    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Option Compare Text makes these item-name matches case-insensitive.
            Select Case e.ClickedItem.Name
                Case "tsBorrar"
                    BorraLinea()
                Case "tsImprimir"
                    Call Imprime()
                Case "tsSalir"
                    Me.Close()
            End Select

        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#Region "Rutinas Generales"

    Private Sub BorraLinea()
        Try
            If dgModels.CurrentRow.Index >= 0 Then
                ' The confirmation text is message 104 followed by the ID of the row found in
                ' dtAlmacen's DefaultView at the grid's current index.
                Dim f As New belvovia.controles.frmAvisoNw(SacaError("104", belvovia.controles.superFrm.textosTB) + dtAlmacen.DefaultView(dgModels.CurrentRow.Index).Row("ID").ToString, "Borrar", 1, 1, Nothing)
                f.ShowDialog()
                If f.DialogResult = Windows.Forms.DialogResult.Yes Then
                    dtAlmacen.DefaultView(dgModels.CurrentRow.Index).Row.Delete()
                    ' Without AcceptChanges a deleted row stays in Rows marked Deleted, so the
                    ' empty check below would never close the form.
                    dtAlmacen.AcceptChanges()
                End If
                f.Dispose()
            End If
            ' This check also runs when the deletion was declined.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If
        Catch e1 As belvovia.datos.Excepcion.clsError
            msgError(e1)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

#End Region

End Class
