#Region "Imports"

Imports System.Type
Imports belvovia.controles.print
Imports belvovia.reports.Products
Imports belvovia.datos
Imports belvovia.reports.Catalogo
Imports BELVOVIA.Calculators.BraleTec.Calculos
Imports belvovia.Calculators.Extensions
Imports System.Windows.Forms.ToolBarButton
Imports belvovia.Calculators.SLDTO.MBEP
Imports BELVOVIA.Calculators.SLDTO.Selecciones
Imports belvovia.Calculators.SLDTO.PuntosTrabajo
Imports belvovia.Calculators.SLDTO.Codigos
Imports BELVOVIA.Luft.Documentation.API.Models.CatalogoProducto
Imports belvovia.Calculators.BraleTec
Imports belvovia.Calculators.SLDTO.Proyectos.Seleccion
Imports BELVOVIA.Calculators.Enums

Imports asi = belvovia.datos.selseleccion
Imports seleccion = belvovia.datos.seleccion
Imports tbsel = belvovia.datos.datostable_sel
#End Region

Partial Public Class frmMBEP
    Inherits belvovia.controles.frmBase


#Region "Declaraciones"

#End Region

End Class
