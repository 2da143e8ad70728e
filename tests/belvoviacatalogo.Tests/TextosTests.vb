Imports Xunit

''' <summary>
''' The texts that the screens look up (revisaIdioma) in the shipped database, in English.
''' </summary>
Public Class TextosTests
    Inherits Pantallas

    ''' <summary>
    ''' Each kind of toolbar (the product screens' strip, the old tool bar of ZMD, MINOPAB's, a regulator's, a combi's, a water unit's): every button shows its tooltip.
    ''' </summary>
    <Theory>
    <InlineData("frmDQJ")>
    <InlineData("frmMINOPAB")>
    <InlineData("frmZMD")>
    <InlineData("frmVARS")>
    <InlineData("frmCOMBIDQJ")>
    <InlineData("frmNBS")>
    Public Sub ToolbarButtons_ShowTheirTooltip(nombre As String)
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre(nombre)
            Dim sin As New List(Of String)
            Dim pendientes As New Stack(Of Control)({f})
            While pendientes.Count > 0
                For Each c As Control In pendientes.Pop.Controls
                    If TypeOf c Is ToolStrip Then
                        For Each b In CType(c, ToolStrip).Items.OfType(Of ToolStripButton)
                            If b.ToolTipText = "" Then sin.Add(b.Name)
                        Next
                    ElseIf TypeOf c Is ToolBar Then
                        For Each b As ToolBarButton In CType(c, ToolBar).Buttons
                            If b.Style <> ToolBarButtonStyle.Separator AndAlso b.ToolTipText = "" Then sin.Add(CStr(b.Tag))
                        Next
                    End If
                    pendientes.Push(c)
                Next
            End While
            Assert.True(sin.Count = 0, nombre & ": " & String.Join(", ", sin))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub
End Class
