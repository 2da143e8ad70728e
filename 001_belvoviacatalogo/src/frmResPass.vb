' Asks for a password and reports the outcome through DialogResult when the form closes. Option
' Compare Text makes = comparisons case-insensitive, but the checks below use String.Equals, which
' it does not affect.
Option Compare Text
Public Class frmResPass

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The password is the ResPass setting of app.config, compared case-sensitively.
        If String.Equals(txtPass.Text, System.Configuration.ConfigurationManager.AppSettings("ResPass"), StringComparison.Ordinal) Then
            Me.Close()
        Else
            ' A wrong entry clears the box and keeps the form open for another try.
            txtPass.Text = ""
            txtPass.Focus()

        End If
    End Sub

    Private Sub btnLimpia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpia.Click

        ' The text is cleared before closing, so the Closed handler finds no match and sets
        ' Cancel.
        Me.txtPass.Text = ""
        Me.Close()
    End Sub

    Private Sub frmResPass_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Every way of closing passes through here, so the result always comes from this one
        ' comparison.
        If String.Equals(txtPass.Text, System.Configuration.ConfigurationManager.AppSettings("ResPass"), StringComparison.Ordinal) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    Private Sub frmResPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPass.Focus()
    End Sub
End Class
