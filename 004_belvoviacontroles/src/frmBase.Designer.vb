<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBase
    Inherits superFrm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBase))
        Me.pnTotal = New System.Windows.Forms.Panel()
        Me.miTitulo = New System.Windows.Forms.Label()
        Me.miPrinter = New System.Drawing.Printing.PrintDocument()
        Me.pnTotal.SuspendLayout()
        Me.SuspendLayout()
        '
        'ttForm
        '
        Me.ttForm.AutomaticDelay = 100
        Me.ttForm.AutoPopDelay = 32000
        Me.ttForm.InitialDelay = 100
        Me.ttForm.ReshowDelay = 20
        '
        'pnTotal
        '
        Me.pnTotal.BackColor = System.Drawing.Color.White
        Me.pnTotal.Controls.Add(Me.miTitulo)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTotal.Location = New System.Drawing.Point(0, 0)
        Me.pnTotal.Name = "pnTotal"
        Me.pnTotal.Size = New System.Drawing.Size(759, 477)
        Me.pnTotal.TabIndex = 0
        '
        'miTitulo
        '
        Me.miTitulo.AutoSize = True
        Me.miTitulo.BackColor = System.Drawing.Color.Transparent
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miTitulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.miTitulo.Location = New System.Drawing.Point(9, 6)
        Me.miTitulo.Name = "miTitulo"
        Me.miTitulo.TabIndex = 1
        Me.miTitulo.Text = "miTitulo"
        Me.miTitulo.Visible = False
        '
        'frmBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(759, 477)
        Me.Controls.Add(Me.pnTotal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmBase"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents pnTotal As System.Windows.Forms.Panel
    Protected WithEvents miTitulo As System.Windows.Forms.Label
    Friend WithEvents miPrinter As System.Drawing.Printing.PrintDocument
End Class
