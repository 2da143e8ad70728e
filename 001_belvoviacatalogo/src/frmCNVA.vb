Imports System.Data.SqlClient
Imports System.Resources

Imports AutoMapper

Imports BELVOVIA.Calculators.ImgAirThrow
Imports BELVOVIA.Calculators.BraleTec
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Cnva
Imports BELVOVIA.Reports.Products
Imports SelroLix.CNVA
Imports SelroLix.CNVA.DTOs

Imports BELVOVIA.Catalogo.calculo
Imports BELVOVIA.Catalogo.filemanager
Imports BELVOVIA.Catalogo.Webservice.BIM
Imports BELVOVIA.Catalogo.Extensiones.Logging
Imports BELVOVIA.Catalogo.Webservice

Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions.Compresores
Imports BELVOVIA.Calculators.TorraTec
Imports BELVOVIA.Luft.Documentation.API.Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCNVA
    Inherits belvovia.controles.frmBaseA
    Implements IFrmProducts
    Implements IFrmCNVA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these combo boxes are declared WithEvents, any method with a Handles clause naming
    ''' one of them is attached when the field is assigned. Assigning a different control to the
    ''' field detaches those handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents FlatComboBox6 As controles.FlatComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents FlatComboBox7 As controles.FlatComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents FlatComboBox8 As controles.FlatComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents FlatComboBox9 As controles.FlatComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents FlatComboBox10 As controles.FlatComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' pnCarcasa and pnRuido use the custom controles.miPanelTitulo type, while pnPrimarioRes
    ''' further down is a plain Panel.
    ''' </summary>
    Friend WithEvents pnCarcasa As controles.miPanelTitulo
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cmbCarcasa As controles.FlatComboBox
    Friend WithEvents lblCarcasa As System.Windows.Forms.Label
    Friend WithEvents lblLG As System.Windows.Forms.Label
    Friend WithEvents lblLG_u As System.Windows.Forms.Label
    ''' <summary>
    ''' Only txtLG is an input control here. txtQTT_C and txtQTT_F are Labels despite the txt
    ''' prefix, so the user cannot type into them and only code can set their Text.
    ''' </summary>
    Friend WithEvents txtLG As controles.mCaja
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtQTT_C As System.Windows.Forms.Label
    Friend WithEvents txtQTT_F As System.Windows.Forms.Label
    Friend WithEvents lblQTT As System.Windows.Forms.Label
    Friend WithEvents pnPrimarioRes As System.Windows.Forms.Panel
    Friend WithEvents pnRuido As controles.miPanelTitulo
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are declared from 8000 down to 63. Field order sets neither layout nor tab order,
    ''' which come from the control properties.
    ''' </summary>
    Friend WithEvents txt8000st As System.Windows.Forms.Label
    ''' <summary>
    ''' Like txt8000st, each of these is a Label, so the values shown are display only and are
    ''' written by code rather than typed.
    ''' </summary>
    Friend WithEvents txt4000st As System.Windows.Forms.Label
    Friend WithEvents txt2000st As System.Windows.Forms.Label
    Friend WithEvents txt1000st As System.Windows.Forms.Label
    Friend WithEvents txt500st As System.Windows.Forms.Label
    Friend WithEvents txt250st As System.Windows.Forms.Label
    Friend WithEvents txt125st As System.Windows.Forms.Label
    Friend WithEvents txt63st As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolStripButton is a ToolStripItem, not a Control, so it sits in a ToolStrip's Items
    ''' collection instead of the form's Controls. Its handlers still attach through this WithEvents
    ''' field.
    ''' </summary>
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbValW As controles.FlatComboBox
    Friend WithEvents lblRegW As System.Windows.Forms.Label
    Friend WithEvents cmbActW As controles.FlatComboBox
    Friend WithEvents lblPrimario As System.Windows.Forms.Label
    Friend WithEvents lblModelo As System.Windows.Forms.Label
    Friend WithEvents cmbModelo As controles.FlatComboBox
    ''' <summary>
    ''' txtSpfr is a Label, not a text box, so it only displays a value set by code.
    ''' </summary>
    Friend WithEvents txtSpfr As System.Windows.Forms.Label
    Friend WithEvents lblSpfr As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label

    ''' <summary>
    ''' Protected fields are visible to derived forms as well. All of these start as Nothing until
    ''' assigned.
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    ''' <summary>
    ''' Typing this field by the interface lets any ICNVA implementation be assigned without
    ''' changing this form.
    ''' </summary>
    Protected iModel As ICNVA
    ''' <summary>
    ''' Code reading this field must tell the unassigned case apart from an empty list, because
    ''' Count cannot be read until a list is assigned.
    ''' </summary>
    Protected _listCnva As List(Of CnvaDTO)

    Protected productFiles As IProductFiles

    ''' <summary>
    ''' Unlike the Protected fields above, this field is Private, so derived forms cannot reach it.
    ''' Reading a DataRow by a column name its table lacks throws ArgumentException.
    ''' </summary>
    Private datosIni As DataRow
    ''' <summary>
    ''' Holding this Form reference keeps that form object reachable for as long as this form is
    ''' alive.
    ''' </summary>
    Private llamado As Form


End Class
