' Declares the controls and two working objects of a Windows Forms form that inherits from
' controles.frmBaseA. The DesignerGenerated attribute marks this partial class as the designer's
' half of the form. The Friend WithEvents fields hold combo boxes, mCaja inputs, labels, group
' boxes, picture boxes, a results tab and a toolbar. The two Dim fields at the end hold a clsDatos
' and a clsCargaCalc instance.
Imports eCargaCalc.datos
Imports eCargaCalc.calculos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCarga
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls' events through Handles clauses, and
    ''' Friend exposes the controls to other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    ''' <summary>
    ''' The p4_ and t_ prefixes mark two parallel input sets, each made of a FlatComboBox and three
    ''' mCaja boxes with matching suffixes, so a change to one set usually needs the same change in
    ''' the other.
    ''' </summary>
    Friend WithEvents cmb_p4_ventanaaisla As controles.FlatComboBox
    Friend WithEvents tx_p4_ventanaB As controles.mCaja
    Friend WithEvents Label13 As Label
    Friend WithEvents tx_p4_ventanaH As controles.mCaja
    Friend WithEvents tx_p4_ventanaUnidades As controles.mCaja
    Friend WithEvents Label14 As Label
    Friend WithEvents cmb_p4_orientacion As controles.FlatComboBox
    Friend WithEvents gbTechoAisla As GroupBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents cmb_t_ventanaaisla As controles.FlatComboBox
    Friend WithEvents tx_t_ventanaB As controles.mCaja
    Friend WithEvents Label17 As Label
    Friend WithEvents tx_t_ventanaH As controles.mCaja
    Friend WithEvents tx_t_ventanaUnidades As controles.mCaja
    ''' <summary>
    ''' On the results tab, each txt…_R or _r label is paired with an lbl… label of the same suffix.
    ''' </summary>
    Friend WithEvents TabResultado As TabPage
    Friend WithEvents pnResultado As controles.miPanelRayas
    Friend WithEvents txtTotal_R As Label
    Friend WithEvents txtCargasInt_r As Label
    Friend WithEvents txtIluminacion_r As Label
    Friend WithEvents txtVentanas_R As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents lblTotal_R As Label
    Friend WithEvents lblCargasInt_r As Label
    Friend WithEvents lblIluminacion_r As Label
    Friend WithEvents lblVentanas_R As Label
    ''' <summary>
    ''' The toolbar holds five ToolStripButton fields, each of which can be bound to a click
    ''' handler.
    ''' </summary>
    Friend WithEvents tsmenu As ToolStrip
    Friend WithEvents btnCalcula As ToolStripButton
    Friend WithEvents btnReset As ToolStripButton
    Friend WithEvents btnPorta As ToolStripButton
    Friend WithEvents btnPrint As ToolStripButton
    Friend WithEvents btnExit As ToolStripButton
    Friend WithEvents txtParedesInt_R As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents lblParedesInt_R As Label
    Friend WithEvents txtParedesExt_R As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblParedesExt_R As Label
    Friend WithEvents txtPersonas_r As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents lblPersonas_r As Label
    Friend WithEvents cmb_v_cristal As controles.FlatComboBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblVentanaCristal As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtCargasInteriores_r As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents grpCargasExteriores As GroupBox
    Friend WithEvents txtCargasExteriores_r As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents lblMurosExteriores As Label
    Friend WithEvents cmb_p_exterior As controles.FlatComboBox
    Friend WithEvents txtMomento_r As Label
    Friend WithEvents cmb_t_exterior As controles.FlatComboBox
    Friend WithEvents cmb_s_exterior As controles.FlatComboBox
    Friend WithEvents picLogo As PictureBox
    Friend WithEvents PictureBox2 As PictureBox

    ''' <summary>
    ''' Plain Dim fields are Private and start as Nothing, so they must be assigned before any
    ''' member is called on them.
    ''' </summary>
    Dim xDatos As clsDatos
    Dim xCalculo As clsCargaCalc

End Class
