''' <summary>
''' Confirmation shown by the regulator forms' ReglerEnd when the chosen row has no actuator
''' (motor A000): it shows the row's model and regulation range, which the fitter sets by hand on
''' the regulator, and closes with Yes (accept the row) or No.
''' </summary>
Public Class frmReglerREG
    Inherits System.Windows.Forms.Form

    Protected miReg As DataRow
    Friend WithEvents lblDatos As System.Windows.Forms.Label
    Friend WithEvents btnSi As System.Windows.Forms.Button
    Friend WithEvents btnNo As System.Windows.Forms.Button

    Public Sub New(ByVal regulador As DataRow)
        miReg = regulador
        lblDatos = New System.Windows.Forms.Label With {.Location = New Point(12, 12), .Size = New Size(360, 150)}
        btnSi = New System.Windows.Forms.Button With {.Name = "btnSi", .Text = "OK", .DialogResult = DialogResult.Yes, .Location = New Point(120, 170), .Size = New Size(120, 25)}
        btnNo = New System.Windows.Forms.Button With {.Name = "btnNo", .Text = "X", .DialogResult = DialogResult.No, .Location = New Point(250, 170), .Size = New Size(120, 25)}
        Me.Controls.AddRange(New Control() {lblDatos, btnSi, btnNo})
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False : Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(384, 206)
        Me.Text = "Regler"
        Me.AcceptButton = btnSi : Me.CancelButton = btnNo
        lblDatos.Text = Texto(regulador)
    End Sub

    ''' <summary>
    ''' The row's code, flow and the regulation range that the calculation left in it.
    ''' </summary>
    Public Shared Function Texto(ByVal lin As DataRow) As String
        Dim s As New System.Text.StringBuilder
        For Each c As String In {"CODIGO", "MODELO", "VZU", "AP", "rVZUnom", "rVZUmin", "rVZUmax", "rTPmin", "rTPmax"}
            If lin IsNot Nothing AndAlso lin.Table.Columns.Contains(c) Then s.AppendLine(c & ": " & lin(c).ToString)
        Next
        Return s.ToString
    End Function

End Class

Public Class frmVARSregler
    Inherits frmReglerREG
    Public Sub New(ByVal regulador As DataRow)
        MyBase.New(regulador)
    End Sub
End Class

Public Class frmVAQSregler
    Inherits frmReglerREG
    Public Sub New(ByVal regulador As DataRow)
        MyBase.New(regulador)
    End Sub
End Class

Public Class frmVLVregler
    Inherits frmReglerREG
    Public Sub New(ByVal regulador As DataRow)
        MyBase.New(regulador)
    End Sub
End Class

Public Class frmVRAQregler
    Inherits frmReglerREG
    Public Sub New(ByVal regulador As DataRow)
        MyBase.New(regulador)
    End Sub
End Class
