Option Compare Text

''' <summary>
''' Code dialog of a diffuser line: before a data sheet, a store entry or a project line is made
''' from a grid row, it shows the row's article code and text so that the user can confirm or
''' adjust them. OK writes both back into the row and sets estado; closing or Cancel leaves
''' estado False, and the caller then stops.
''' </summary>
Public Class frmDifCode
    Inherits Form

    ''' <summary>
    ''' Only btnAceptar_Click sets this to True, and only after both writes into the row have
    ''' succeeded; the caller reads it once the dialog has closed.
    ''' </summary>
    Public estado As Boolean = False
    ''' <summary>
    ''' This is the caller's row itself, not a copy: DataRow is a reference type, so the values
    ''' written on OK are seen at once by the table holding the row and by whoever passed it in.
    ''' </summary>
    Protected miLinea As DataRow
    ''' <summary>
    ''' WithEvents is needed for the Handles clauses of the two click handlers below; all four
    ''' controls are created in the constructor.
    ''' </summary>
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents txtTexto As TextBox
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnCancelar As Button

    Public Sub New(ByVal l As DataRow)
        MyBase.New()
        miLinea = l
        Me.Text = "Code"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        ' The layout is fixed: 12 px margins, text boxes 496 px wide (12 + 496 + 12 = 520), and
        ' buttons ending at 170 + 28 = 198, 12 px above the bottom edge.
        Me.ClientSize = New Size(520, 210)
        txtCodigo = New TextBox With {.Location = New Point(12, 12), .Size = New Size(496, 22), .Name = "txtCodigo"}
        txtTexto = New TextBox With {.Location = New Point(12, 42), .Size = New Size(496, 110), .Multiline = True, .ScrollBars = ScrollBars.Vertical, .Name = "txtTexto"}
        btnAceptar = New Button With {.Location = New Point(352, 170), .Size = New Size(75, 28), .Text = "OK", .Name = "btnAceptar"}
        btnCancelar = New Button With {.Location = New Point(433, 170), .Size = New Size(75, 28), .Text = "Cancel", .Name = "btnCancelar"}
        Me.Controls.AddRange(New Control() {txtCodigo, txtTexto, btnAceptar, btnCancelar})
        ' Enter triggers OK even inside the multiline text box, which does not accept Return by
        ' default, and Escape triggers Cancel.
        Me.AcceptButton = btnAceptar
        Me.CancelButton = btnCancelar
        ' With no row the boxes stay empty and OK never accepts, so only Cancel or closing the
        ' window ends the dialog.
        If l IsNot Nothing Then
            txtCodigo.Text = l.Item("CODIGO").ToString
            txtTexto.Text = l.Item("TEXTO").ToString
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Refusal is silent: with no row or a blank code the dialog stays open and estado keeps
        ' its value.
        If miLinea Is Nothing OrElse txtCodigo.Text.Trim = "" Then Exit Sub
        ' The code is stored trimmed, e.g. " ABC " becomes "ABC"; the text is stored as typed,
        ' spaces and blank lines included.
        miLinea.Item("CODIGO") = txtCodigo.Text.Trim
        miLinea.Item("TEXTO") = txtTexto.Text
        estado = True
        ' btnAceptar carries no DialogResult, so the outcome of OK is read from estado.
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Set explicitly so that Cancel always reports refusal to the caller.
        estado = False
        Me.Close()
    End Sub
End Class

''' <summary>
''' Each class from here to the end only forwards the row to frmDifCode and adds no behaviour, so a
''' change made in frmDifCode reaches every one of them.
''' </summary>
Public Class frm4DEcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frm4DFcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmCDDcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDAVcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDBBcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDOcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDQJFcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSAcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSCXLcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSXWcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmIDAcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmIGAcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmIKAcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmPILcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmPUSHcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmQAcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmSARQPcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmWDAcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

''' <summary>
''' Like those above, these take the row and show the shared dialog unchanged.
''' </summary>
Public Class frmDQJcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDQJSLcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSCLcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSCCURVcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmLWDcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSCPcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSCPLASTERcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSCcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSCXLScode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSXcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDSXLcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class
