' Sets wall orientation lists from whichever of eight buttons reads "Nord", checks window sizes
' for four walls and a T group against the room dimensions, runs toolbar commands, and captures
' two tab panels for printing. Each window text box raises its group's check directly, so
' validation runs on every text change, including changes made from code. Everything here reads
' and writes control text or selection; no state is kept in this file. Option Compare Text makes
' every string test here case-insensitive, so "nord" or "INNENWAND" match as well.
Option Compare Text

Imports belvovia.controles

Partial Public Class frmCarga
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Buttons are tested in a fixed order and the first whose text is "Nord" wins; if none does,
    ''' nothing changes. A wall whose inter button reads "Innenwand" keeps its current selection.
    ''' The first four buttons give even indices and the last four give odd ones. Each step to the
    ''' next button rotates the four values by one place: btn00 gives P1..P4 = 2,4,6,8 and btn20
    ''' gives 8,2,4,6.
    ''' </summary>
    Public Sub revisaOrienta()
        If btn00.Text = "Nord" Then
            If btnP1inter.Text <> "Innenwand" Then cmb_p1_orientacion.SelectedIndex = 2
            If btnP2inter.Text <> "Innenwand" Then cmb_p2_orientacion.SelectedIndex = 4
            If btnP3inter.Text <> "Innenwand" Then cmb_p3_orientacion.SelectedIndex = 6
            If btnP4inter.Text <> "Innenwand" Then cmb_p4_orientacion.SelectedIndex = 8
        ElseIf btn20.Text = "Nord" Then
            If btnP1inter.Text <> "Innenwand" Then cmb_p1_orientacion.SelectedIndex = 8
            If btnP2inter.Text <> "Innenwand" Then cmb_p2_orientacion.SelectedIndex = 2
            If btnP3inter.Text <> "Innenwand" Then cmb_p3_orientacion.SelectedIndex = 4
            If btnP4inter.Text <> "Innenwand" Then cmb_p4_orientacion.SelectedIndex = 6
        ElseIf btn22.Text = "Nord" Then
            If btnP1inter.Text <> "Innenwand" Then cmb_p1_orientacion.SelectedIndex = 6
            If btnP2inter.Text <> "Innenwand" Then cmb_p2_orientacion.SelectedIndex = 8
            If btnP3inter.Text <> "Innenwand" Then cmb_p3_orientacion.SelectedIndex = 2
            If btnP4inter.Text <> "Innenwand" Then cmb_p4_orientacion.SelectedIndex = 4
        ElseIf btn02.Text = "Nord" Then
            If btnP1inter.Text <> "Innenwand" Then cmb_p1_orientacion.SelectedIndex = 4
            If btnP2inter.Text <> "Innenwand" Then cmb_p2_orientacion.SelectedIndex = 6
            If btnP3inter.Text <> "Innenwand" Then cmb_p3_orientacion.SelectedIndex = 8
            If btnP4inter.Text <> "Innenwand" Then cmb_p4_orientacion.SelectedIndex = 2
        ElseIf btn10.Text = "Nord" Then
            If btnP1inter.Text <> "Innenwand" Then cmb_p1_orientacion.SelectedIndex = 1
            If btnP2inter.Text <> "Innenwand" Then cmb_p2_orientacion.SelectedIndex = 3
            If btnP3inter.Text <> "Innenwand" Then cmb_p3_orientacion.SelectedIndex = 5
            If btnP4inter.Text <> "Innenwand" Then cmb_p4_orientacion.SelectedIndex = 7
        ElseIf btn21.Text = "Nord" Then
            If btnP1inter.Text <> "Innenwand" Then cmb_p1_orientacion.SelectedIndex = 7
            If btnP2inter.Text <> "Innenwand" Then cmb_p2_orientacion.SelectedIndex = 1
            If btnP3inter.Text <> "Innenwand" Then cmb_p3_orientacion.SelectedIndex = 3
            If btnP4inter.Text <> "Innenwand" Then cmb_p4_orientacion.SelectedIndex = 5
        ElseIf btn12.Text = "Nord" Then
            If btnP1inter.Text <> "Innenwand" Then cmb_p1_orientacion.SelectedIndex = 5
            If btnP2inter.Text <> "Innenwand" Then cmb_p2_orientacion.SelectedIndex = 7
            If btnP3inter.Text <> "Innenwand" Then cmb_p3_orientacion.SelectedIndex = 1
            If btnP4inter.Text <> "Innenwand" Then cmb_p4_orientacion.SelectedIndex = 3
        ElseIf btn01.Text = "Nord" Then
            If btnP1inter.Text <> "Innenwand" Then cmb_p1_orientacion.SelectedIndex = 3
            If btnP2inter.Text <> "Innenwand" Then cmb_p2_orientacion.SelectedIndex = 5
            If btnP3inter.Text <> "Innenwand" Then cmb_p3_orientacion.SelectedIndex = 7
            If btnP4inter.Text <> "Innenwand" Then cmb_p4_orientacion.SelectedIndex = 1
        End If
    End Sub


    ''' <summary>
    ''' One handler covers the width, height and units boxes of a group, so a change to any of the
    ''' three re-runs the whole group check.
    ''' </summary>
    Private Sub tx_p1_ventana_TextChanged(sender As Object, e As EventArgs) Handles tx_p1_ventanaH.TextChanged, tx_p1_ventanaUnidades.TextChanged, tx_p1_ventanaB.TextChanged
        miraVentanasP1()
    End Sub

    Private Sub tx_p2_ventana_TextChanged(sender As Object, e As EventArgs) Handles tx_p2_ventanaH.TextChanged, tx_p2_ventanaUnidades.TextChanged, tx_p2_ventanaB.TextChanged
        miraVentanasP2()
    End Sub

    Private Sub tx_p3_ventana_TextChanged(sender As Object, e As EventArgs) Handles tx_p3_ventanaH.TextChanged, tx_p3_ventanaUnidades.TextChanged, tx_p3_ventanaB.TextChanged
        miraVentanasP3()
    End Sub

    Private Sub tx_p4_ventana_TextChanged(sender As Object, e As EventArgs) Handles tx_p4_ventanaH.TextChanged, tx_p4_ventanaUnidades.TextChanged, tx_p4_ventanaB.TextChanged
        miraVentanasP4()
    End Sub

    Private Sub tx_t_ventana_TextChanged(sender As Object, e As EventArgs) Handles tx_t_ventanaH.TextChanged, tx_t_ventanaUnidades.TextChanged, tx_t_ventanaB.TextChanged
        miraVentanasT()
    End Sub

    ''' <summary>
    ''' Wall 1 width times units is checked against tx_h_largo, and its height against tx_h_alto. A
    ''' failing check shows the limit and puts focus back on the offending box. Example: width 1.2
    ''' with 3 units gives 3.6, and if largo is 3.5 the message " L=3.5" appears.
    ''' </summary>
    Public Sub miraVentanasP1()
        Try
            Dim lar As Double
            ' CInt rounds the unit count to even on halves, so "2.5" counts as 2. Empty or
            ' non-numeric text throws here, and the Catch then skips the height check too, with no
            ' message.
            lar = CDbl(tx_p1_ventanaB.Text) * CInt(tx_p1_ventanaUnidades.Text)
            If lar > 0 Then
                If CDbl(tx_h_largo.Text) < lar Then
                    MsgBox(" L=" & tx_h_largo.Text)
                    tx_p1_ventanaB.Focus()
                End If
            End If
            ' A zero or negative height skips the check. It is reached only when the width line
            ' above did not throw.
            If CDbl(tx_p1_ventanaH.Text) > 0 Then
                If CDbl(tx_h_alto.Text) < CDbl(tx_p1_ventanaH.Text) Then
                    MsgBox(" H=" & tx_h_alto.Text)
                    tx_p1_ventanaH.Focus()
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same as wall 1, except that the width is compared with tx_h_ancho and the message is
    ''' prefixed " B=".
    ''' </summary>
    Public Sub miraVentanasP2()
        Try
            Dim lar As Double
            lar = CDbl(tx_p2_ventanaB.Text) * CInt(tx_p2_ventanaUnidades.Text)
            If lar > 0 Then
                If CDbl(tx_h_ancho.Text) < lar Then
                    MsgBox(" B=" & tx_h_ancho.Text)
                    tx_p2_ventanaB.Focus()
                End If
            End If
            If CDbl(tx_p2_ventanaH.Text) > 0 Then
                If CDbl(tx_h_alto.Text) < CDbl(tx_p2_ventanaH.Text) Then
                    MsgBox(" H=" & tx_h_alto.Text)
                    tx_p2_ventanaH.Focus()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same rules as wall 1, compared with tx_h_largo.
    ''' </summary>
    Public Sub miraVentanasP3()
        Try
            Dim lar As Double
            lar = CDbl(tx_p3_ventanaB.Text) * CInt(tx_p3_ventanaUnidades.Text)
            If lar > 0 Then
                If CDbl(tx_h_largo.Text) < lar Then
                    MsgBox(" L=" & tx_h_largo.Text)
                    tx_p3_ventanaB.Focus()
                End If
            End If
            If CDbl(tx_p3_ventanaH.Text) > 0 Then
                If CDbl(tx_h_alto.Text) < CDbl(tx_p3_ventanaH.Text) Then
                    MsgBox(" H=" & tx_h_alto.Text)
                    tx_p3_ventanaH.Focus()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same rules as wall 2, compared with tx_h_ancho.
    ''' </summary>
    Public Sub miraVentanasP4()
        Try
            Dim lar As Double
            lar = CDbl(tx_p4_ventanaB.Text) * CInt(tx_p4_ventanaUnidades.Text)
            If lar > 0 Then
                If CDbl(tx_h_ancho.Text) < lar Then
                    MsgBox(" B=" & tx_h_ancho.Text)
                    tx_p4_ventanaB.Focus()
                End If
            End If
            If CDbl(tx_p4_ventanaH.Text) > 0 Then
                If CDbl(tx_h_alto.Text) < CDbl(tx_p4_ventanaH.Text) Then
                    MsgBox(" H=" & tx_h_alto.Text)
                    tx_p4_ventanaH.Focus()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' In the T group it is the H box that is multiplied by units and compared with tx_h_largo. B
    ''' is compared with tx_h_ancho alone, without units.
    ''' </summary>
    Public Sub miraVentanasT()
        Try
            Dim lar As Double
            lar = CDbl(tx_t_ventanaH.Text) * CInt(tx_t_ventanaUnidades.Text)
            If lar > 0 Then
                If CDbl(tx_h_largo.Text) < lar Then
                    MsgBox(" L=" & tx_h_largo.Text)
                    tx_t_ventanaH.Focus()
                End If
            End If
            If CDbl(tx_t_ventanaB.Text) > 0 Then
                If CDbl(tx_h_ancho.Text) < CDbl(tx_t_ventanaB.Text) Then
                    MsgBox(" B=" & tx_h_ancho.Text)
                    tx_t_ventanaB.Focus()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The choice is made by the clicked item's Name, so renaming a toolbar item silently disables
    ''' its command. Any exception from a command is swallowed, leaving the form as it was when the
    ''' exception was thrown.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsmenu.ItemClicked
        Try
            ' Names not listed here do nothing.
            Select Case e.ClickedItem.Name
                Case "btnCalcula"
                    calcula()
                Case "btnReset"
                    resetea()
                Case "btnPorta"
                    ' Unlike Imprime, this does not select the result tab first, so the capture
                    ' shows whatever the panel currently displays.
                    My.Computer.Clipboard.SetImage(CaptureCuadro(pnResultado))
                Case "btnPrint"
                    Imprime()
                Case "btnExit"
                    Me.Close()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A panel on a tab that is not selected is not shown. So each tab is selected and refreshed,
    ''' and its paint let run (Mono paints on its message loop), before its panel is captured.
    ''' </summary>
    Private Sub Imprime()
        ' Any failure, including one inside Print_Cuadro, is swallowed and nothing is printed.
        Try
            mTab.SelectedTab = TabProyecto
            TabProyecto.Refresh()
            ' DoEvents also dispatches any other queued input, so clicks made meanwhile can run
            ' handlers before the capture.
            Application.DoEvents()
            Dim bmp1 As Bitmap
            bmp1 = CaptureCuadro(pnProyecto)
            mTab.SelectedTab = TabResultado
            TabResultado.Refresh()
            Application.DoEvents()
            Dim bmp2 As Bitmap
            bmp2 = CaptureCuadro(pnResultado)
            ' The project capture is passed first and the result capture second. The result tab
            ' stays selected afterwards.
            Print_Cuadro(bmp1, bmp2, False)
        Catch ex As Exception
        End Try

    End Sub
End Class
