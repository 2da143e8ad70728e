Imports BELVOVIA.Luft.Documentation.API.Models


Imports System.Resources
Imports belvovia.datos.Aplicacion.Grupos
Imports BELVOVIA.Calculators.Enums

Imports belvovia.catalogo.Graficas
Imports belvovia.catalogo.Documentos
Imports belvovia.catalogo.calculo


Imports belvovia.catalogo.Pedidos
Imports belvovia.catalogo.cosas


Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.PIM.API.Models
Imports BELVOVIA.Calculators.Extensions

Imports belvovia.datos.dtsProductos.Grupos
Imports ZenvaLio.Reguladores

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPIANO
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any Handles clause in this class that names the field bind to whichever
    ''' control the field holds at the time, so assigning a new Label to the field moves those
    ''' handlers to it. txtLWAst_r and txtAPT_r differ from txtLWAstbis_r and txtAPTbis_r only by
    ''' the bis suffix, so check the twin whenever you change how one is filled.
    ''' </summary>
    Friend WithEvents txtLWAst_r As System.Windows.Forms.Label
    Friend WithEvents txtAPT_r As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered LabelNN fields differ only by their number, and the numbers skip values. A
    ''' mistyped number can still compile and reach the wrong label, and these names say nothing
    ''' about the label's role.
    ''' </summary>
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' pnLim, pnMinimo and dgSeleccion use the project's own classes from belvovia.controles, while
    ''' pnGrid and pnEIK are stock Panels. Only the stock Panels can be reasoned about from the
    ''' framework alone.
    ''' </summary>
    Friend WithEvents pnLim As belvovia.controles.miPanelTitulo
    ''' <summary>
    ''' txtVZUmin and txtVZUMax differ in the case of the M. Visual Basic identifiers are not
    ''' case-sensitive, so txtVZUmax written in code reaches this same field. The matching lblVZUmin
    ''' and lblVZUmax are separate Labels declared further down.
    ''' </summary>
    Friend WithEvents txtVZUmin As System.Windows.Forms.Label
    Friend WithEvents txtVZUMax As System.Windows.Forms.Label
    Friend WithEvents pnMinimo As belvovia.controles.miPanelRayas
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    ''' <summary>
    ''' The txt63 to txt8000 labels come in sets of eight, with and without the _bis suffix and for
    ''' both ab and st. Each set has one label per octave-band centre frequency, rising from 63 Hz
    ''' to 8 kHz. Code that fills a set band by band must keep all eight in step and in that order.
    ''' </summary>
    Friend WithEvents txt63ab_bis As System.Windows.Forms.Label
    Friend WithEvents txt125ab_bis As System.Windows.Forms.Label
    Friend WithEvents txt250ab_bis As System.Windows.Forms.Label
    Friend WithEvents txt500ab_bis As System.Windows.Forms.Label
    Friend WithEvents txt1000ab_bis As System.Windows.Forms.Label
    Friend WithEvents txt2000ab_bis As System.Windows.Forms.Label
    Friend WithEvents txt4000ab_bis As System.Windows.Forms.Label
    Friend WithEvents txt8000ab_bis As System.Windows.Forms.Label
    ''' <summary>
    ''' txtLWAabbis_r comes right after the eight ab_bis band labels but is not one of them, so any
    ''' loop or list over the 63 Hz to 8 kHz set must stop before it. Its non-bis twin is
    ''' txtLWAab_r.
    ''' </summary>
    Friend WithEvents txtLWAabbis_r As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the second bis set, for st. Fill it in the same band order as txt63ab_bis through
    ''' txt8000ab_bis, so that a given position means the same frequency in both sets.
    ''' </summary>
    Friend WithEvents txt63st_bis As System.Windows.Forms.Label
    Friend WithEvents txt125st_bis As System.Windows.Forms.Label
    Friend WithEvents txt250st_bis As System.Windows.Forms.Label
    Friend WithEvents txt500st_bis As System.Windows.Forms.Label
    Friend WithEvents txt1000st_bis As System.Windows.Forms.Label
    Friend WithEvents txt2000st_bis As System.Windows.Forms.Label
    Friend WithEvents txt4000st_bis As System.Windows.Forms.Label
    Friend WithEvents txt8000st_bis As System.Windows.Forms.Label
    ''' <summary>
    ''' txtLWAstbis_r and txtAPTbis_r are the bis forms of txtLWAst_r and txtAPT_r at the top of the
    ''' list. No APT label exists for ab in either form.
    ''' </summary>
    Friend WithEvents txtLWAstbis_r As System.Windows.Forms.Label
    Friend WithEvents txtAPTbis_r As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    ''' <summary>
    ''' The VS and VZU results each come as an lbl/txt pair. Both halves are Labels, so the txt
    ''' prefix does not mean the user can type into them, and their Text changes only when code sets
    ''' it.
    ''' </summary>
    Friend WithEvents lblVSbis_r As System.Windows.Forms.Label
    Friend WithEvents txtVSbis_r As System.Windows.Forms.Label
    Friend WithEvents lblVZUbis_r As System.Windows.Forms.Label
    Friend WithEvents txtVZUbis_r As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the plain ab set, counterpart to txt63ab_bis through txt8000ab_bis. Each band
    ''' frequency appears in four Labels (ab, st, ab_bis, st_bis), so changing how one band is shown
    ''' means touching four places.
    ''' </summary>
    Friend WithEvents txt63ab As System.Windows.Forms.Label
    Friend WithEvents txt125ab As System.Windows.Forms.Label
    Friend WithEvents txt250ab As System.Windows.Forms.Label
    Friend WithEvents txt500ab As System.Windows.Forms.Label
    Friend WithEvents txt1000ab As System.Windows.Forms.Label
    Friend WithEvents txt2000ab As System.Windows.Forms.Label
    Friend WithEvents txt4000ab As System.Windows.Forms.Label
    Friend WithEvents txt8000ab As System.Windows.Forms.Label
    ''' <summary>
    ''' txtLWAab_r follows the ab band labels just as txtLWAabbis_r follows the ab_bis ones. Like
    ''' it, it must be kept out of any band-by-band pass.
    ''' </summary>
    Friend WithEvents txtLWAab_r As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the plain st set. Unlike the other three sets, it is not followed by its LWA result
    ''' label; that field, txtLWAst_r, is declared at the top instead.
    ''' </summary>
    Friend WithEvents txt63st As System.Windows.Forms.Label
    Friend WithEvents txt125st As System.Windows.Forms.Label
    Friend WithEvents txt250st As System.Windows.Forms.Label
    Friend WithEvents txt500st As System.Windows.Forms.Label
    Friend WithEvents txt1000st As System.Windows.Forms.Label
    Friend WithEvents txt2000st As System.Windows.Forms.Label
    Friend WithEvents txt4000st As System.Windows.Forms.Label
    Friend WithEvents txt8000st As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid is declared as its own field apart from pnGrid, so code can reach it directly
    ''' through dgSeleccion without going through the panel's Controls collection.
    ''' </summary>
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents dgSeleccion As belvovia.controles.miDGW
    Friend WithEvents lblVZUmin As System.Windows.Forms.Label
    Friend WithEvents lblVZUmax As System.Windows.Forms.Label
    ''' <summary>
    ''' lblIntervalo, lblMin and lblMax are single Labels with no txt partner declared here, unlike
    ''' the VZU, VS, TP and CN entries.
    ''' </summary>
    Friend WithEvents lblIntervalo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents lblMax As System.Windows.Forms.Label
    ''' <summary>
    ''' lblEK and txtEK form an lbl/txt pair in the same way as the VZU and VS results.
    ''' </summary>
    Friend WithEvents pnEIK As System.Windows.Forms.Panel
    Friend WithEvents lblEK As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' The TP limits use txtTPmin and txtTPmax with the captions lblTPmin and lblTPmax. lblTPmin_r
    ''' and lblTPmin_rr are further distinct Labels that share the lblTPmin stem, so code must name
    ''' the exact one it means.
    ''' </summary>
    Friend WithEvents txtTPmax As System.Windows.Forms.Label
    Friend WithEvents lblTPmin_r As System.Windows.Forms.Label
    Friend WithEvents txtTPmin As System.Windows.Forms.Label
    ''' <summary>
    ''' CN has min and max values plus txtCN12 but only one caption, lblCNom, whereas TP has a
    ''' separate caption for min and for max.
    ''' </summary>
    Friend WithEvents txtCNmin As System.Windows.Forms.Label
    Friend WithEvents lblCNom As System.Windows.Forms.Label
    Friend WithEvents txtCNmax As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCN12 As System.Windows.Forms.Label
    Friend WithEvents txtEK As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblTPmin_rr As System.Windows.Forms.Label
    Friend WithEvents lblTPmax As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the last control field. The fields after it (idiomaForm, iModel, iMotor, datosIni,
    ''' llamado) are Protected or Private. Unlike these Friend controls, other types in the assembly
    ''' cannot reach them, except that derived forms can reach the Protected ones.
    ''' </summary>
    Friend WithEvents lblTPmin As System.Windows.Forms.Label

    ''Objetos Físicos
    '' ''Clases 
    Protected idiomaForm As clsIdiomas
    '' ''Modelo
    Protected iModel As IPIANO
    ''' <summary>
    ''' iModel and iMotor, like rm and the other reference fields here, are Nothing until some code
    ''' assigns them. Any member that runs before then must not use them without checking for
    ''' Nothing.
    ''' </summary>
    Protected iMotor As IVRmotor

    ''Objetos Logicos
    ''Variables de control de flujo
    Private datosIni As DataRow

    ''' <summary>
    ''' A reference held here keeps that other form object reachable for as long as this form is.
    ''' </summary>
    Private llamado As Form

    '' '' '' ''''''Acotici0Nes''''''

End Class
