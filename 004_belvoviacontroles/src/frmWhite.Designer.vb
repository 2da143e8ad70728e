<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmWhite
    Inherits belvovia.controles.superFrm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWhite))
        Me.pnTotal = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.BackColor = System.Drawing.Color.White
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTotal.Location = New System.Drawing.Point(0, 0)
        Me.pnTotal.Name = "pnTotal"
        Me.pnTotal.Size = New System.Drawing.Size(600, 400)
        Me.pnTotal.TabIndex = 1
        '
        'frmWhite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.pnTotal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWhite"
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents pnTotal As System.Windows.Forms.Panel
End Class
