<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDocumentos
    Inherits belvovia.controles.frmBaseA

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocumentos))
        Me.lblTexto = New System.Windows.Forms.Label()
        Me.miArbol = New System.Windows.Forms.TreeView()
        Me.lisPic = New System.Windows.Forms.ImageList(Me.components)
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.miArbol)
        Me.pnTotal.Controls.Add(Me.lblTexto)
        Me.pnTotal.Location = New System.Drawing.Point(0, 30)
        Me.pnTotal.Size = New System.Drawing.Size(736, 498)
        '
        'pnTitulo
        '
        Me.pnTitulo.Size = New System.Drawing.Size(736, 24)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(736, 24)
        '
        'lblTexto
        '
        Me.lblTexto.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTexto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTexto.Location = New System.Drawing.Point(12, 463)
        Me.lblTexto.Name = "lblTexto"
        Me.lblTexto.Size = New System.Drawing.Size(712, 24)
        Me.lblTexto.TabIndex = 54
        Me.lblTexto.Text = "Esta información puede no estar actualizada, consulte nuestra web."
        Me.lblTexto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'miArbol
        '
        Me.miArbol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.miArbol.BackColor = System.Drawing.Color.White
        Me.miArbol.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.miArbol.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miArbol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.miArbol.FullRowSelect = True
        Me.miArbol.ImageIndex = 0
        Me.miArbol.ImageList = Me.lisPic
        Me.miArbol.Location = New System.Drawing.Point(12, 12)
        Me.miArbol.Name = "miArbol"
        Me.miArbol.SelectedImageIndex = 0
        Me.miArbol.Size = New System.Drawing.Size(712, 447)
        Me.miArbol.TabIndex = 55
        '
        'lisPic
        '
        Me.lisPic.ImageStream = CType(resources.GetObject("lisPic.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.lisPic.TransparentColor = System.Drawing.Color.Transparent
        Me.lisPic.Images.SetKeyName(0, "")
        Me.lisPic.Images.SetKeyName(1, "")
        Me.lisPic.Images.SetKeyName(2, "")
        Me.lisPic.Images.SetKeyName(3, "")
        Me.lisPic.Images.SetKeyName(4, "")
        Me.lisPic.Images.SetKeyName(5, "")
        Me.lisPic.Images.SetKeyName(6, "")
        '
        'frmDocumentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(736, 528)
        Me.MaximizeBox = False
        Me.Name = "frmDocumentos"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.tamano = belvovia.controles.tamano.sma
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTexto As System.Windows.Forms.Label
    Friend WithEvents miArbol As System.Windows.Forms.TreeView
    Friend WithEvents lisPic As System.Windows.Forms.ImageList
End Class
