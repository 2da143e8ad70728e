Partial Class miBoton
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
        Me.components = New System.ComponentModel.Container()
        Me.lstPic120x25 = New System.Windows.Forms.ImageList(Me.components)
        Me.picBoton = New System.Windows.Forms.PictureBox()
        Me.lstPic54x33 = New System.Windows.Forms.ImageList(Me.components)
        Me.lstPic32x32 = New System.Windows.Forms.ImageList(Me.components)
        Me.ttBoton = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstPic36x22 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'lstPic120x25
        '
        Me.lstPic120x25.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.lstPic120x25.ImageSize = New System.Drawing.Size(120, 25)
        Me.lstPic120x25.TransparentColor = System.Drawing.Color.Transparent
        '
        'picBoton
        '
        Me.picBoton.BackColor = System.Drawing.Color.Transparent
        Me.picBoton.Location = New System.Drawing.Point(0, 0)
        Me.picBoton.Name = "picBoton"
        Me.picBoton.Size = New System.Drawing.Size(120, 25)
        Me.picBoton.TabIndex = 29
        Me.picBoton.TabStop = False
        '
        'lstPic54x33
        '
        Me.lstPic54x33.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.lstPic54x33.ImageSize = New System.Drawing.Size(54, 33)
        Me.lstPic54x33.TransparentColor = System.Drawing.Color.Transparent
        '
        'lstPic32x32
        '
        Me.lstPic32x32.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.lstPic32x32.ImageSize = New System.Drawing.Size(32, 32)
        Me.lstPic32x32.TransparentColor = System.Drawing.Color.Transparent
        '
        'lstPic36x22
        '
        Me.lstPic36x22.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.lstPic36x22.ImageSize = New System.Drawing.Size(36, 22)
        Me.lstPic36x22.TransparentColor = System.Drawing.Color.Transparent
        '
        'miBoton
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.picBoton)
        Me.Name = "miBoton"
        Me.Size = New System.Drawing.Size(120, 25)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picBoton As System.Windows.Forms.PictureBox
    Friend WithEvents lstPic54x33 As System.Windows.Forms.ImageList
    Friend WithEvents lstPic120x25 As System.Windows.Forms.ImageList
    Friend WithEvents lstPic32x32 As System.Windows.Forms.ImageList
    Friend WithEvents ttBoton As System.Windows.Forms.ToolTip
    Friend WithEvents lstPic36x22 As System.Windows.Forms.ImageList

End Class
