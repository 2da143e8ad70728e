Option Compare Text
Public Class frmResPass

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Option Compare Text makes this comparison case-insensitive.
        If txtPass.Text = "skc" Then
            Me.Close()
        Else
            txtPass.Text = ""
            txtPass.Focus()

        End If
    End Sub

    Private Sub btnLimpia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpia.Click

        ' Clearing the text first makes the Closed handler return Cancel.
        Me.txtPass.Text = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' The result comes from the text at close time, so closing the window any other way still
    ''' gives Yes after a correct entry.
    ''' </summary>
    Private Sub frmResPass_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If txtPass.Text = "skc" Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    Private Sub frmResPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPass.Focus()
    End Sub
End Class
