#Region "Imports"

Imports System.ComponentModel
Imports eCarga
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.Calculators.SLImgAirThrow
Imports BELVOVIA.Calculators.SLImgLuft
Imports BELVOVIA.Calculators.SLSL
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.lanzadores
Imports belvovia.datos
Imports ZenvaLio
Imports belvovia.SelroLix
Imports belvovia.SLImgLW

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVARS
	Inherits belvovia.controles.frmBaseA

	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Friend makes these controls reachable from any code in the same assembly. Because they are
	''' WithEvents, assigning a new control to one of them unhooks this class's Handles-bound event
	''' handlers from the old control and hooks them to the new one.
	''' </summary>
	Friend WithEvents rVSbis As System.Windows.Forms.Label
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents rVZUbis As System.Windows.Forms.Label
	''' <summary>
	''' pnMaximo is typed as the project's own miPanelRayas rather than a standard panel, so any
	''' code that creates or assigns it must supply that type or a type derived from it.
	''' </summary>
	Friend WithEvents pnMaximo As belvovia.controles.miPanelRayas
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents lblAtenuacion As System.Windows.Forms.Label
	Friend WithEvents Lpa As System.Windows.Forms.Label
	''' <summary>
	''' rLWAAb and rLWASt start two parallel label sets, one with the Ab suffix and one with St.
	''' Each set has labels numbered 63 through 8000 plus an rLP label. They are separate fields
	''' with nothing in these declarations linking them, so each label has to be written
	''' individually.
	''' </summary>
	Friend WithEvents rLWAAb As System.Windows.Forms.Label
	Friend WithEvents rLWASt As System.Windows.Forms.Label
	Friend WithEvents r63Ab As System.Windows.Forms.Label
	Friend WithEvents r125Ab As System.Windows.Forms.Label
	Friend WithEvents r250Ab As System.Windows.Forms.Label
	Friend WithEvents r500Ab As System.Windows.Forms.Label
	Friend WithEvents r1000Ab As System.Windows.Forms.Label
	Friend WithEvents r2000Ab As System.Windows.Forms.Label
	Friend WithEvents r4000Ab As System.Windows.Forms.Label
	Friend WithEvents r8000Ab As System.Windows.Forms.Label
	Friend WithEvents rLPAb As System.Windows.Forms.Label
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
	Friend WithEvents r63St As System.Windows.Forms.Label
	Friend WithEvents r125St As System.Windows.Forms.Label
	Friend WithEvents r250St As System.Windows.Forms.Label
	Friend WithEvents r500St As System.Windows.Forms.Label
	Friend WithEvents r1000St As System.Windows.Forms.Label
	Friend WithEvents r2000St As System.Windows.Forms.Label
	Friend WithEvents r4000St As System.Windows.Forms.Label
	Friend WithEvents r8000St As System.Windows.Forms.Label
	Friend WithEvents rLPSt As System.Windows.Forms.Label
	Friend WithEvents rAPT As System.Windows.Forms.Label
	Friend WithEvents Label96 As System.Windows.Forms.Label
	Friend WithEvents Label97 As System.Windows.Forms.Label
	Friend WithEvents Label98 As System.Windows.Forms.Label
	Friend WithEvents Label99 As System.Windows.Forms.Label
	Friend WithEvents Label100 As System.Windows.Forms.Label
	Friend WithEvents Label101 As System.Windows.Forms.Label
	Friend WithEvents Label102 As System.Windows.Forms.Label
	Friend WithEvents Label92 As System.Windows.Forms.Label
	Friend WithEvents rVS As System.Windows.Forms.Label
	Friend WithEvents Label90 As System.Windows.Forms.Label
	Friend WithEvents rVZU As System.Windows.Forms.Label
	''' <summary>
	''' btnInfoRegler is the only Button among these declarations; all the other controls here are
	''' Labels apart from pnMaximo.
	''' </summary>
	Friend WithEvents btnInfoRegler As System.Windows.Forms.Button

#Region "Propiedades protegidas"
	''' <summary>
	''' These fields are Protected, so forms deriving from this one can read and replace them.
	''' All of them start as Nothing and must be assigned before first use.
	''' </summary>
	Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
	''' <summary>
	''' iModel is declared against the IVARS interface, not a concrete class, so a derived form can
	''' assign any implementation, and this form can reach only the members that interface exposes.
	''' </summary>
	Protected iModel As ZenvaLio.Reguladores.IVARS

#End Region

#Region "Propiedades privadas"


	''' <summary>
	''' datosIni is Private, so unlike the Protected fields above, derived forms cannot read or
	''' replace it. It holds a single DataRow and is Nothing until code in this class assigns it.
	''' </summary>
	Private datosIni As DataRow
	''' <summary>
	''' While llamado holds a form, that form stays reachable for as long as this one does.
	''' </summary>
	Private llamado As Form

#End Region
End Class
