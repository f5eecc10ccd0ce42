Imports xcore

Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        lblProduct.Text = Application.ProductName
    End Sub

    ' The licence check's answer picks the hook in local.vb; a refused key leaves the splash up for another try.
    Private Sub btnRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRegister.Click
        Select Case New ExtendedAppAPI().CheckKey(txtKey.Text)
            Case KeyStatus.Accepted
                programRegister()
            Case KeyStatus.Expired
                programRegister_EXPIRED()
            Case KeyStatus.PreviousVersion
                oldKey(txtKey.Text)
            Case Else
                MsgBox(My.Resources.BADKEY)
        End Select
    End Sub

End Class
