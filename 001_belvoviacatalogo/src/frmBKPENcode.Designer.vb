<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBKPENcode
    Inherits belvovia.controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnCode = New belvovia.controles.miPanelRayas()
        Me.xCode = New System.Windows.Forms.TextBox()
        Me.xDescripcion = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.pnCode.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnCode
        '
        Me.pnCode.Controls.Add(Me.xCode)
        Me.pnCode.Controls.Add(Me.xDescripcion)
        Me.pnCode.Controls.Add(Me.btnOK)
        Me.pnCode.Controls.Add(Me.btnExit)
        Me.pnCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCode.Name = "pnCode"
        '
        'xCode
        '
        Me.xCode.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.xCode.Location = New System.Drawing.Point(12, 12)
        Me.xCode.Name = "xCode"
        Me.xCode.Size = New System.Drawing.Size(560, 24)
        Me.xCode.TabIndex = 0
        '
        'xDescripcion
        '
        Me.xDescripcion.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.xDescripcion.Location = New System.Drawing.Point(12, 44)
        Me.xDescripcion.Multiline = True
        Me.xDescripcion.Name = "xDescripcion"
        Me.xDescripcion.ReadOnly = True
        Me.xDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.xDescripcion.Size = New System.Drawing.Size(560, 110)
        Me.xDescripcion.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(416, 164)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 26)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(497, 164)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 26)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "Exit"
        '
        'frmBKPENcode
        '
        Me.ClientSize = New System.Drawing.Size(584, 230)
        Me.pnTotal.Controls.Add(Me.pnCode)
        Me.pnTotal.Size = New System.Drawing.Size(584, 198)
        Me.Name = "frmBKPENcode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.pnCode.ResumeLayout(False)
        Me.pnCode.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnCode As belvovia.controles.miPanelRayas
    Friend WithEvents xCode As System.Windows.Forms.TextBox
    Friend WithEvents xDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
