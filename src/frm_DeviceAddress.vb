Public Class frm_DeviceAddress

    Private Sub frm_DeviceAddress_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtAddress.Text = Daddress
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Daddress = txtAddress.Text.Trim
        SaveUserConfiguration()
        frmTerminalWindow.Text = "Device Address: " & If(Daddress = "", "None", Daddress)
        Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Hide()
    End Sub
End Class
