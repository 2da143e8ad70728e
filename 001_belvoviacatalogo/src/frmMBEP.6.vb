' Fills two parallel sets of result boxes: the C set from a row of the calor table and the V set
' from a row of the frio table. Both sets share one flow range (minimum and maximum). Each set
' shows the selected row's Qnenn and Leitwert and the tpRel value at each flow bound. Each set is
' shown in blue, or in red when its maximum tpRel value is outside 64 to 85.
Imports belvovia.controles


Partial Public Class frmMBEP
    Inherits controles.frmBase


    Sub lanzaTodoEikaV(ByVal frio As DataTable, ByVal calor As DataTable)
        ' If a later step throws, such as CInt on a non-numeric diameter, the boxes stay blank
        ' instead of keeping old results.
        txtNwC.Text = ""
        txtVzuMaxC.Text = ""
        txtVzuMinC.Text = ""
        txtTPmaxC.Text = ""
        txtTPminC.Text = ""
        txtQnennC.Text = ""
        txtLeitC.Text = ""
        txtVzuMaxV.Text = ""
        txtVzuMinV.Text = ""
        txtTPmaxV.Text = ""
        txtTPminV.Text = ""
        txtQnennV.Text = ""
        txtLeitV.Text = ""

        Dim vzuMin As Integer = 0
        Dim vzuMax As Integer = 0
        ' With ultCalculo = 1, flows come from the stored velocity limits and a circular area of
        ' diameter TaDiam minus 3. For example, 103 gives π·100²/4 ≈ 7854. Otherwise the stored
        ' flow limits are used as they are.
        If ultCalculo = 1 Then
            vzuMin = calGen.VVarea(Math.PI * (CInt(TaDiam.Text) - 3) ^ 2 / 4, ultVsMin, 0)
            vzuMax = calGen.VVarea(Math.PI * (CInt(TaDiam.Text) - 3) ^ 2 / 4, ultVsMax, 0)
        Else
            vzuMin = ultVzuMin
            vzuMax = ultVzuMax
        End If

        txtNwC.Text = TaDiam.Text
        txtVzuMinC.Text = vzuMin
        txtVzuMaxC.Text = vzuMax
        ' The list's selected index is used as the table row index, so the list order must match
        ' the calor rows, and a list with nothing selected fails here.
        txtQnennC.Text = calor.Rows(lCalor.SelectedIndex)("Qnenn")
        txtLeitC.Text = calor.Rows(lCalor.SelectedIndex)("Leitwert")

        txtTPminC.Text = tpRel(txtVzuMinC.Text, txtQnennC.Text)
        txtTPmaxC.Text = tpRel(txtVzuMaxC.Text, txtQnennC.Text)

        txtNwC.Text = TaDiam.Text
        txtVzuMinV.Text = vzuMin
        txtVzuMaxV.Text = vzuMax
        ' Same row lookup as above, using lFrio against the frio table.
        txtQnennV.Text = frio.Rows(lFrio.SelectedIndex)("Qnenn")
        txtLeitV.Text = frio.Rows(lFrio.SelectedIndex)("Leitwert")

        txtTPminV.Text = tpRel(txtVzuMinV.Text, txtQnennV.Text)
        txtTPmaxV.Text = tpRel(txtVzuMaxV.Text, txtQnennV.Text)

        txtNwC.ForeColor = Color.FromArgb(0, 0, 254)
        txtVzuMaxC.ForeColor = Color.FromArgb(0, 0, 254)
        txtVzuMinC.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmaxC.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPminC.ForeColor = Color.FromArgb(0, 0, 254)
        txtQnennC.ForeColor = Color.FromArgb(0, 0, 254)
        txtLeitC.ForeColor = Color.FromArgb(0, 0, 254)

        txtVzuMaxV.ForeColor = Color.FromArgb(0, 0, 254)
        txtVzuMinV.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmaxV.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPminV.ForeColor = Color.FromArgb(0, 0, 254)
        txtQnennV.ForeColor = Color.FromArgb(0, 0, 254)
        txtLeitV.ForeColor = Color.FromArgb(0, 0, 254)

        ' The text is converted to a number for comparison. Only the maximum value decides the
        ' colour. The V block below leaves txtNwC out.
        If txtTPmaxC.Text < 64 Or txtTPmaxC.Text > 85 Then
            txtNwC.ForeColor = Color.FromArgb(250, 0, 51)
            txtVzuMaxC.ForeColor = Color.FromArgb(250, 0, 51)
            txtVzuMinC.ForeColor = Color.FromArgb(250, 0, 51)
            txtTPmaxC.ForeColor = Color.FromArgb(250, 0, 51)
            txtTPminC.ForeColor = Color.FromArgb(250, 0, 51)
            txtQnennC.ForeColor = Color.FromArgb(250, 0, 51)
            txtLeitC.ForeColor = Color.FromArgb(250, 0, 51)
        End If
        If txtTPmaxV.Text < 64 Or txtTPmaxV.Text > 85 Then
            txtVzuMaxV.ForeColor = Color.FromArgb(250, 0, 51)
            txtVzuMinV.ForeColor = Color.FromArgb(250, 0, 51)
            txtTPmaxV.ForeColor = Color.FromArgb(250, 0, 51)
            txtTPminV.ForeColor = Color.FromArgb(250, 0, 51)
            txtQnennV.ForeColor = Color.FromArgb(250, 0, 51)
            txtLeitV.ForeColor = Color.FromArgb(250, 0, 51)
        End If

    End Sub
End Class
