' Clears the difusor selection (its labels, plus the code and text held in lActiva and in the
' LineaActiva row) and unchecks the filter panel's boxes.
Imports PeldaLix.Filtros
Imports ZenlaTo.Difusores

Partial Public Class frmFKF
    Inherits belvovia.controles.frmBaseA

#Region " funciones comunes "


    Public Sub limpiaFPILcode()
        lblFPILcode.Text = ""
        lblFPILtexto.Text = ""
        lActiva.CODIGO_DIFUSOR = ""
        lActiva.TEXTO_DIFUSOR = ""
        ' The row is written only when a line is active, while lActiva is cleared regardless.
        If Not IsNothing(LineaActiva) Then LineaActiva("CODIGO_DIFUSOR") = ""
        If Not IsNothing(LineaActiva) Then LineaActiva("TEXTO_DIFUSOR") = ""
    End Sub


    ''' <summary>
    ''' Clears the same two difusor fields as limpiaFPILcode and differs only in which labels it
    ''' blanks.
    ''' </summary>
    Public Sub limpiaFDAVcode()
        lblFDAVcode.Text = ""
        lblFDAVtexto.Text = ""
        lActiva.CODIGO_DIFUSOR = ""
        lActiva.TEXTO_DIFUSOR = ""
        If Not IsNothing(LineaActiva) Then LineaActiva("CODIGO_DIFUSOR") = ""
        If Not IsNothing(LineaActiva) Then LineaActiva("TEXTO_DIFUSOR") = ""
    End Sub

    Public Sub limpiapnFiltros()
        '############################################
        '#####   Limpia Panel de Filtros        #####
        '############################################
        Dim myC As CheckBox
        ' Each control in pnFiltro is cast to CheckBox, so the panel must hold only check boxes.
        For Each myC In pnFiltro.Controls
            myC.Checked = False
        Next
    End Sub

#End Region
End Class
