''' <summary>
''' Turns the postal-code web service on or off and sets its address, stored as intZipWebService (1
''' on, 0 off) and strZipWebServiceAddress. OK saves them with Put_Sys_ZipService and says they
''' apply from the next start.
''' </summary>
Public Class frmOptionZipService

    Private Sub frmOptionZipService_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

        chkUse.Checked = intZipWebService = 1
        txtAddress.Text = strZipWebServiceAddress

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        intZipWebService = If(chkUse.Checked, 1, 0)
        strZipWebServiceAddress = txtAddress.Text.Trim
        Put_Sys_ZipService()
        MessageBox.Show("設定は次回起動時から有効になります。", "郵便番号変換", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

End Class
