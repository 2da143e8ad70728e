Namespace comun
    ''' <summary>
    ''' One entry of a combo box filled by frmBaseA.IniCombo: ID is the ValueMember and Text the
    ''' DisplayMember. An empty or missing text shows the ID itself, e.g. New cmbItems("KA0", "")
    ''' shows "KA0".
    ''' </summary>
    Public Class cmbItems
        Public Property ID As String
        Public Property Text As String

        Public Sub New(ByVal ID As String, Optional ByVal Text As String = "")
            Me.ID = ID
            Me.Text = If(Text = "", ID, Text)
        End Sub
    End Class
End Namespace
