Option Compare Text

Imports belvovia.controles

''' <summary>
''' Curve tool of the swirl diffuser WDA: for a size of the curve table and a deflector position it
''' shows the outlet factor, the jet angle and the flow range, and for a flow, a throw x or a drop y
''' and ΔtK (cooling) or ΔtH (heating) what the WDA calculator computes: x, y and vmax. Opened
''' from the Tools menu it stands alone; opened from the WDA form with a model row it returns its
''' values with OK (DialogResult Yes).
''' </summary>
Public Class frmWDACurva
    Inherits Form

    Protected curva As clsWDAcurva
    Protected miLinea As DataRow
    ''' <summary>
    ''' Throw and drop of the last calculation, as the WDA form reads them.
    ''' </summary>
    Public laX As String = "0"
    Public laY As String = "0"

    Friend WithEvents txtNW As ComboBox
    Friend WithEvents txtVzu As TextBox
    Friend WithEvents txtAtk As TextBox
    Friend WithEvents txtAth As TextBox
    Friend WithEvents txtX As TextBox
    Friend WithEvents txtY As TextBox
    Friend WithEvents chkDS0 As RadioButton
    Friend WithEvents chkDS1 As RadioButton
    Friend WithEvents chkDS2 As RadioButton
    Friend WithEvents chkIsotermo As RadioButton
    Friend WithEvents chkFrio As RadioButton
    Friend WithEvents chkCalor As RadioButton
    Friend WithEvents lblResultado As Label
    Friend WithEvents btnCalcular As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnCancelar As Button

    Public Sub New()
        MyBase.New()
        Me.Text = "WDA"
        Me.Name = "frmWDACurva"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(430, 390)

        curva = New clsWDAcurva
        txtNW = New ComboBox With {.Name = "txtNW", .Location = New Point(120, 12), .Size = New Size(80, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        For Each f As DataRow In curva.sacaNWs.Rows
            txtNW.Items.Add(f("NW").ToString)
        Next
        txtNW.Text = "250"
        chkDS0 = Opcion("chkDS0", "DS0", 120, 42, True)
        chkDS1 = Opcion("chkDS1", "DS1", 190, 42, False)
        chkDS2 = Opcion("chkDS2", "DS2", 260, 42, False)
        txtVzu = Caja("txtVzu", 120, 72, "0")
        Dim grupo As New Panel With {.Location = New Point(120, 100), .Size = New Size(300, 26)}
        chkIsotermo = Opcion("chkIsotermo", "I", 0, 2, True)
        chkFrio = Opcion("chkFrio", "ΔtK", 70, 2, False)
        chkCalor = Opcion("chkCalor", "ΔtH", 140, 2, False)
        grupo.Controls.AddRange(New Control() {chkIsotermo, chkFrio, chkCalor})
        txtAtk = Caja("txtAtk", 120, 132, "0")
        txtAth = Caja("txtAth", 120, 162, "0")
        txtX = Caja("txtX", 120, 192, "0")
        txtY = Caja("txtY", 120, 222, "0")
        lblResultado = New Label With {.Name = "lblResultado", .Location = New Point(12, 252), .Size = New Size(406, 90)}
        btnCalcular = New Button With {.Name = "btnCalcular", .Text = "Calc.", .Location = New Point(181, 352), .Size = New Size(75, 28)}
        btnAceptar = New Button With {.Name = "btnAceptar", .Text = "OK", .Location = New Point(262, 352), .Size = New Size(75, 28)}
        btnCancelar = New Button With {.Name = "btnCancelar", .Text = "Cancel", .Location = New Point(343, 352), .Size = New Size(75, 28)}
        Me.Controls.AddRange(New Control() {Etiqueta("NW", 15), Etiqueta("DS", 45), Etiqueta("Vzu [m³/h]", 75), Etiqueta("", 105), Etiqueta("ΔtK [K]", 135), Etiqueta("ΔtH [K]", 165),
                                           Etiqueta("x [m]", 195), Etiqueta("y [m]", 225),
                                           txtNW, chkDS0, chkDS1, chkDS2, txtVzu, grupo, txtAtk, txtAth, txtX, txtY, lblResultado, btnCalcular, btnAceptar, btnCancelar})
        Me.CancelButton = btnCancelar
    End Sub

    ''' <summary>
    ''' From the WDA form: starts from the size, deflector and flow of the model row.
    ''' </summary>
    Public Sub New(ByVal l As DataRow)
        Me.New()
        miLinea = l
        If l IsNot Nothing Then
            txtNW.Text = l.Item("NW").ToString
            txtVzu.Text = l.Item("VZU").ToString
            Select Case l.Item("DS").ToString
                Case "1" : chkDS1.Checked = True
                Case "2" : chkDS2.Checked = True
                Case Else : chkDS0.Checked = True
            End Select
        End If
    End Sub

    Private Function Caja(nombre As String, x As Integer, y As Integer, texto As String) As TextBox
        Return New TextBox With {.Name = nombre, .Location = New Point(x, y), .Size = New Size(80, 22), .Text = texto, .TextAlign = HorizontalAlignment.Right}
    End Function

    Private Function Opcion(nombre As String, texto As String, x As Integer, y As Integer, marcado As Boolean) As RadioButton
        Return New RadioButton With {.Name = nombre, .Text = texto, .Location = New Point(x, y), .Size = New Size(65, 22), .Checked = marcado}
    End Function

    Private Function Etiqueta(texto As String, y As Integer) As Label
        Return New Label With {.Text = texto, .Location = New Point(12, y), .Size = New Size(100, 20)}
    End Function

    ''' <summary>
    ''' The deflector position chosen: 0, 1 or 2.
    ''' </summary>
    Protected Function DR() As Integer
        Return If(chkDS2.Checked, 2, If(chkDS1.Checked, 1, 0))
    End Function

    ''' <summary>
    ''' Reads the curve row of the size and deflector, checks the flow against its range and, with a
    ''' flow, calculates the model in the chosen mode from x, y and the mode's ΔtK or ΔtH.
    ''' </summary>
    Public Sub Calcula()
        Dim nw As Integer = CInt(Val(txtNW.Text))
        Dim vzu As Integer = CInt(Val(txtVzu.Text))
        Dim rango As Integer() = curva.sacaVzuLin(nw, DR())
        Dim texto As String = String.Format("MZ = {0:0.00}   α = {1}°   αv = {2}°   Vzu {3} - {4} m³/h",
                                            curva.sacaMz(nw, DR()), curva.sacaAngulo(nw, DR()), curva.sacaAnguloVena(nw, DR()), rango(0), rango(1))
        laX = "0" : laY = "0"
        If vzu <> 0 Then
            If vzu < rango(0) OrElse vzu > rango(1) Then
                texto &= vbCrLf & String.Format("Vzu {0} m³/h: {1} - {2} m³/h", vzu, rango(0), rango(1))
            Else
                Dim modo As String = If(chkFrio.Checked, "F", If(chkCalor.Checked, "C", "I"))
                Dim at As Double = Val(If(modo = "F", txtAtk.Text, If(modo = "C", txtAth.Text, "0")))
                Dim fila As DataRow = curva.unaWDA(nw, vzu, Val(txtX.Text), Val(txtY.Text), DR(), modo, at)
                If fila Is Nothing Then
                    texto &= vbCrLf & "-"
                Else
                    laX = CDbl(fila.Item("X")).ToString("#0.00")
                    laY = CDbl(fila.Item("Y")).ToString("#0.00")
                    texto &= vbCrLf & String.Format("x = {0} m   y = {1} m   vmax = {2:0.00} m/s   Δpt = {3} Pa   Lwa = {4} dB(A)", laX, laY, fila.Item("VMAX"), fila.Item("APT"), fila.Item("LWA"))
                End If
            End If
        End If
        lblResultado.Text = texto
    End Sub

    Private Sub btnCalcular_Click(sender As Object, e As EventArgs) Handles btnCalcular.Click
        Try
            Calcula()
        Catch ex As Exception
            lblResultado.Text = ex.Message
        End Try
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Try
            Calcula()
            Me.DialogResult = DialogResult.Yes
            If Not Me.Modal Then Me.Close()
        Catch ex As Exception
            lblResultado.Text = ex.Message
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
