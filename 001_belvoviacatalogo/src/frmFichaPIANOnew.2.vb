' Partial form class that builds the designer controls, then optionally keeps a data row and a
' family string in miReg and miFam. Disposal releases the designer components before handing off
' to the base form.
Imports System.ComponentModel
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports belvovia.BimW
Imports belvovia.BimW.BimWOL
Imports belvovia.BimW.SelteTra
Imports belvovia.ConApi.ImgApi
Imports belvovia.TorraTec.AUDIX
Imports belvovia.SoldeVo
Imports belvovia.SLdlCLAS.CLASVR
Imports belvovia.slDlFCO
Imports belvovia.pelnoNia.sdFCO
Imports belvovia.slDlSSP.SLdlSPRAY
Partial Public Class frmFichaPIANOnew
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Protected CallApi As Boolean = True

    Public Sub New(ByRef regulador As DataRow, ByVal familia As String)
        ' Chaining to the parameterless constructor runs InitializeComponent first, so the
        ' controls exist before miReg and miFam are assigned.
        Me.New()
        If regulador Is Nothing Then Me.Close()
        miReg = regulador
        miFam = familia
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    'Descartar invalidar en form derivado para limpiar lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit dispose, while the base Dispose
        ' runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
