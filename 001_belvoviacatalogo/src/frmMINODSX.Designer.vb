<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMINODSX
    Inherits controles.frmBaseA

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents spcGrande As System.Windows.Forms.SplitContainer
    Friend WithEvents spnInicio As System.Windows.Forms.Panel
    Friend WithEvents pnCalculo As controles.miPanelTitulo
    Friend WithEvents pnDatos As controles.miPanelTitulo
    Friend WithEvents picMINODSX As System.Windows.Forms.PictureBox
    Friend WithEvents spnImg As System.Windows.Forms.Panel
    Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
    Friend WithEvents Botonera As controles.miVector
    Friend WithEvents dgModels As controles.miDGW
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents lblColorLama As System.Windows.Forms.Label
    Friend WithEvents cmbColorLama As controles.FlatComboBox
    Friend WithEvents lblNW As Label
    Friend WithEvents cmbNW As controles.FlatComboBox
    Friend WithEvents picP As System.Windows.Forms.PictureBox
    Friend WithEvents picE As System.Windows.Forms.PictureBox
    Friend WithEvents cmbConexion As controles.FlatComboBox
    Friend WithEvents lblConexion As Label
    Friend WithEvents lblAccesorios As Label
    Friend WithEvents cmbAccesorios As controles.FlatComboBox
    Friend WithEvents cmbFijacion As controles.FlatComboBox
    Friend WithEvents lblFijacion As Label
    Friend WithEvents lblPlaca As Label
    Friend WithEvents cmbPlaca As controles.FlatComboBox
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsPB As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents msjTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCalculo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents s2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsFiltroSi As System.Windows.Forms.ToolStripButton
    Friend WithEvents msjFiltro As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsFiltroNo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsConfor As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsProyecto As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAlmacen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDocumentos As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblVena As System.Windows.Forms.Label
    Friend WithEvents cmbVena As controles.FlatComboBox
    Friend WithEvents rApt As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents rXkr As System.Windows.Forms.Label
    Friend WithEvents rAtk As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents txtTV As controles.mCaja
    Friend WithEvents txtI As controles.mCaja
    Friend WithEvents txtXKR As controles.mCaja
    Friend WithEvents txtATK As controles.mCaja
    Friend WithEvents txtVMAX As controles.mCaja
    Friend WithEvents txtX As controles.mCaja
    Friend WithEvents txtLWA As controles.mCaja
    Friend WithEvents txtAPT As controles.mCaja
    Friend WithEvents txtVZU As controles.mCaja
    Friend WithEvents lblTv As System.Windows.Forms.Label
    Friend WithEvents lblI As System.Windows.Forms.Label
    Friend WithEvents lblXkr As System.Windows.Forms.Label
    Friend WithEvents lblXkr_u As System.Windows.Forms.Label
    Friend WithEvents lblAtk As System.Windows.Forms.Label
    Friend WithEvents lblAtk_u As System.Windows.Forms.Label
    Friend WithEvents lblVmax As System.Windows.Forms.Label
    Friend WithEvents lblVmax_u As System.Windows.Forms.Label
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents lblX_u As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblApt_u As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lblLwa_u As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblVzu_u As System.Windows.Forms.Label
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents cmbDireccion As controles.FlatComboBox
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label
End Class
