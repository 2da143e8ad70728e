Partial Class miBarra
  Inherits System.Windows.Forms.UserControl

  'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
    Me.pnBarra = New System.Windows.Forms.Panel
    Me.pnRelleno = New System.Windows.Forms.Panel
    Me.pnBarra.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnBarra
    '
    Me.pnBarra.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.pnBarra.Controls.Add(Me.pnRelleno)
    Me.pnBarra.Location = New System.Drawing.Point(2, 2)
    Me.pnBarra.Name = "pnBarra"
    Me.pnBarra.Size = New System.Drawing.Size(200, 21)
    Me.pnBarra.TabIndex = 0
    '
    'pnRelleno
    '
    Me.pnRelleno.BackColor = System.Drawing.Color.Transparent
    Me.pnRelleno.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnRelleno.Location = New System.Drawing.Point(0, 0)
    Me.pnRelleno.Name = "pnRelleno"
    Me.pnRelleno.Size = New System.Drawing.Size(200, 21)
    Me.pnRelleno.TabIndex = 0
    '
    'miBarra
    '
    Me.BackColor = System.Drawing.Color.White
    Me.Controls.Add(Me.pnBarra)
    Me.Name = "miBarra"
    Me.Size = New System.Drawing.Size(204, 24)
    Me.pnBarra.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnBarra As System.Windows.Forms.Panel
  Friend WithEvents pnRelleno As System.Windows.Forms.Panel

End Class
