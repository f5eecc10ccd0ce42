Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Text = Application.ProductName
    End Sub

    ' The Test window is owned by this one, so that it can hand Me.Owner to the icon picker.
    Private Sub btnIcons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnIcons.Click
        Dim iconWindow As New Test
        iconWindow.Show(Me)
    End Sub

End Class
