' Colours six rows of form fields by whether their TPmax value is in range, and computes a rounded
' percentage. revisacolor first paints every field in the rows with suffixes 5, 6, 7, 10, 12 and
' 15 blue. It then turns a whole row of four fields red when that row's TPmax value is outside 64
' to 85. tpRel returns Vzu as a whole-number percentage of Qnenn.
Imports belvovia.controles
Partial Public Class frmEBEP
    Inherits frmBase

    ''' <summary>
    ''' The colours match the TPmax values only as they stand at this call. Resetting every row to
    ''' blue first means a row that came back into range loses its earlier red.
    ''' </summary>
    Public Sub revisacolor()
        txtCN5.ForeColor = Color.FromArgb(0, 0, 254)
        txtCN6.ForeColor = Color.FromArgb(0, 0, 254)
        txtCN7.ForeColor = Color.FromArgb(0, 0, 254)
        txtCN10.ForeColor = Color.FromArgb(0, 0, 254)
        txtCN12.ForeColor = Color.FromArgb(0, 0, 254)
        txtCN15.ForeColor = Color.FromArgb(0, 0, 254)

        txtL5.ForeColor = Color.FromArgb(0, 0, 254)
        txtL6.ForeColor = Color.FromArgb(0, 0, 254)
        txtL7.ForeColor = Color.FromArgb(0, 0, 254)
        txtL10.ForeColor = Color.FromArgb(0, 0, 254)
        txtL12.ForeColor = Color.FromArgb(0, 0, 254)
        txtL15.ForeColor = Color.FromArgb(0, 0, 254)

        txtTPmin5.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmin6.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmin7.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmin10.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmin12.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmin15.ForeColor = Color.FromArgb(0, 0, 254)


        txtTPmax5.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax6.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax7.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax10.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax12.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax15.ForeColor = Color.FromArgb(0, 0, 254)

        ' The Text string is converted to a number for the comparison, so empty or non-numeric
        ' text raises InvalidCastException. The range is inclusive: 64 and 85 stay blue, while
        ' 63.9 or 86 turn the row red.
        If txtTPmax5.Text < 64 Or txtTPmax5.Text > 85 Then
            txtCN5.ForeColor = Color.FromArgb(255, 0, 51)
            txtL5.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmin5.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmax5.ForeColor = Color.FromArgb(255, 0, 51)
        End If
        If txtTPmax6.Text < 64 Or txtTPmax6.Text > 85 Then
            txtCN6.ForeColor = Color.FromArgb(255, 0, 51)
            txtL6.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmin6.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmax6.ForeColor = Color.FromArgb(255, 0, 51)
        End If
        If txtTPmax7.Text < 64 Or txtTPmax7.Text > 85 Then
            txtCN7.ForeColor = Color.FromArgb(255, 0, 51)
            txtL7.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmin7.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmax7.ForeColor = Color.FromArgb(255, 0, 51)
        End If

        If txtTPmax10.Text < 64 Or txtTPmax10.Text > 85 Then
            txtCN10.ForeColor = Color.FromArgb(255, 0, 51)
            txtL10.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmin10.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmax10.ForeColor = Color.FromArgb(255, 0, 51)
        End If

        If txtTPmax12.Text < 64 Or txtTPmax12.Text > 85 Then
            txtCN12.ForeColor = Color.FromArgb(255, 0, 51)
            txtL12.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmin12.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmax12.ForeColor = Color.FromArgb(255, 0, 51)
        End If
        If txtTPmax15.Text < 64 Or txtTPmax15.Text > 85 Then
            txtCN15.ForeColor = Color.FromArgb(255, 0, 51)
            txtL15.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmin15.ForeColor = Color.FromArgb(255, 0, 51)
            txtTPmax15.ForeColor = Color.FromArgb(255, 0, 51)
        End If

    End Sub
    ''' <summary>
    ''' The "/" operator divides as Double, and Math.Round then rounds a midpoint to the even
    ''' neighbour. For example, Vzu 70 with Qnenn 80 gives 87.5, which rounds to 88, and Vzu 57 with
    ''' Qnenn 80 gives 71.25, which rounds to 71.
    ''' </summary>
    Public Function tpRel(Vzu As Integer, Qnenn As Integer) As Integer
        ' A Qnenn of zero produces infinity or NaN, which CInt rejects with OverflowException. A
        ' Vzu above 21474836 overflows the Integer product before the division.
        Return CInt(Math.Round((Vzu * 100) / Qnenn, 0))
    End Function
End Class
