<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPIANONew
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents r63il As System.Windows.Forms.Label
    Friend WithEvents r125il As System.Windows.Forms.Label
    Friend WithEvents r250il As System.Windows.Forms.Label
    Friend WithEvents r500il As System.Windows.Forms.Label
    Friend WithEvents r1000il As System.Windows.Forms.Label
    Friend WithEvents r2000il As System.Windows.Forms.Label
    Friend WithEvents r4000il As System.Windows.Forms.Label
    Friend WithEvents r8000il As System.Windows.Forms.Label
    Friend WithEvents lblIL As System.Windows.Forms.Label
    Friend WithEvents btnInfoRegler As System.Windows.Forms.Button

    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected iModel As ZenvaLio.Reguladores.IPIANOnew
    Private datosIni As DataRow
    Private llamado As Form

End Class
