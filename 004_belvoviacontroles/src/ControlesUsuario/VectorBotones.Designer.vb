Namespace ControlesUsuario
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VectorBotones
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents iLis As System.Windows.Forms.ImageList
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VectorBotones))
        Me.iLis = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'iLis
        '
        Me.iLis.ImageStream = CType(resources.GetObject("iLis.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iLis.TransparentColor = System.Drawing.Color.Transparent
        Me.iLis.Images.SetKeyName(0, "")
        Me.iLis.Images.SetKeyName(1, "")
        '
        'VectorBotones
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Name = "VectorBotones"
        Me.Size = New System.Drawing.Size(560, 36)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
