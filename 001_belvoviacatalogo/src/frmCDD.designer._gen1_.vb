' Declares the controls of frmCDD, a form derived from belvovia.controles.frmBaseA: a split
' container with panels, picture boxes, a web browser, a grid, labels paired with controles.mCaja
' input boxes, and a toolstrip of buttons, labels and a progress bar. Every field is Friend
' WithEvents, so handlers in the class that use Handles clauses follow whichever object the field
' holds at the time, and code in the same assembly can reach each control.
Partial Class frmCDD
    Inherits belvovia.controles.frmBaseA

    Friend WithEvents spcGrande As SplitContainer
    Friend WithEvents spnInicio As Panel
    Friend WithEvents pnCalculo As controles.miPanelTitulo
    Friend WithEvents pnDatos As controles.miPanelTitulo
    Friend WithEvents picCDD As PictureBox
    Friend WithEvents spnImg As Panel
    Friend WithEvents visorHtml As WebBrowser
    Friend WithEvents Botonera As controles.miVector
    Friend WithEvents dgModels As controles.miDGW
    Friend WithEvents lblApt As Label
    Friend WithEvents lblApt_u As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents lblLwa_u As Label
    Friend WithEvents lblVzu As Label
    Friend WithEvents lblVzu_u As Label
    Friend WithEvents picI As PictureBox
    Friend WithEvents lblTv As Label
    Friend WithEvents lblI As Label
    Friend WithEvents lblXkr As Label
    Friend WithEvents lblXkr_u As Label
    Friend WithEvents lblAtk As Label
    Friend WithEvents lblAtk_u As Label
    Friend WithEvents lblVmax As Label
    Friend WithEvents lblVmax_u As Label
    Friend WithEvents lblX As Label
    Friend WithEvents lblX_u As Label
    ''' <summary>
    ''' The nine input boxes (VZU, TV, I, XKR, ATK, VMAX, X, LWA, APT) use the same suffixes as the
    ''' lbl and r label groups, giving one box per quantity.
    ''' </summary>
    Friend WithEvents txtVZU As controles.mCaja
    Friend WithEvents txtTV As controles.mCaja
    Friend WithEvents txtI As controles.mCaja
    Friend WithEvents txtXKR As controles.mCaja
    Friend WithEvents txtATK As controles.mCaja
    Friend WithEvents txtVMAX As controles.mCaja
    Friend WithEvents txtX As controles.mCaja
    Friend WithEvents txtLWA As controles.mCaja
    Friend WithEvents txtAPT As controles.mCaja
    ''' <summary>
    ''' The separators s1 to s4 split the toolstrip buttons into groups: info, calculation and
    ''' reset, the two filter buttons around msjFiltro, the five record buttons, and exit.
    ''' </summary>
    Friend WithEvents tsMenu As ToolStrip
    Friend WithEvents tsPB As ToolStripProgressBar
    Friend WithEvents msjTotal As ToolStripLabel
    Friend WithEvents tsInfo As ToolStripButton
    Friend WithEvents s1 As ToolStripSeparator
    Friend WithEvents tsCalculo As ToolStripButton
    Friend WithEvents tsReset As ToolStripButton
    Friend WithEvents s2 As ToolStripSeparator
    Friend WithEvents tsFiltroSi As ToolStripButton
    Friend WithEvents msjFiltro As ToolStripLabel
    Friend WithEvents tsFiltroNo As ToolStripButton
    Friend WithEvents s3 As ToolStripSeparator
    Friend WithEvents tsConfor As ToolStripButton
    Friend WithEvents tsProyecto As ToolStripButton
    Friend WithEvents tsFicha As ToolStripButton
    Friend WithEvents tsAlmacen As ToolStripButton
    Friend WithEvents tsDocumentos As ToolStripButton
    Friend WithEvents s4 As ToolStripSeparator
    Friend WithEvents tsSalir As ToolStripButton
    ''' <summary>
    ''' The r-prefixed labels repeat the nine suffixes of the text boxes, adding a third label for
    ''' each quantity.
    ''' </summary>
    Friend WithEvents rApt As Label
    Friend WithEvents rTv As Label
    Friend WithEvents rI As Label
    Friend WithEvents rXkr As Label
    Friend WithEvents rAtk As Label
    Friend WithEvents rVmax As Label
    Friend WithEvents rX As Label
    Friend WithEvents rLwa As Label
    Friend WithEvents rVzu As Label
    Friend WithEvents lblAire As Label
End Class
