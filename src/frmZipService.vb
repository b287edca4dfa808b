''' <summary>
''' Looks up addresses for the postal code in strZipWebServiceSearchZip by calling the service at
''' strZipWebServiceAddress. It lists each returned line and writes the chosen one into the control
''' held in objZipWebServiceReturn.
''' </summary>
Public Class frmZipService

    Private Sub frmZipService_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

        lbZip.Text = "郵便番号：" & strZipWebServiceSearchZip
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim wc As New System.Net.WebClient
            wc.Encoding = System.Text.Encoding.UTF8
            ' Hyphens are removed and the code is escaped, so 123-4567 is sent as zip=1234567. The
            ' reply is read as UTF-8.
            Dim strData As String = wc.DownloadString(strZipWebServiceAddress & "?zip=" & Uri.EscapeDataString(strZipWebServiceSearchZip.Replace("-", "")))
            ' Splitting on both CR and LF with empty entries removed gives one item per address
            ' line, whichever line ending the service uses.
            lstAddress.Items.AddRange(strData.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
            Cursor.Current = Cursors.Default
            If lstAddress.Items.Count = 0 Then
                MessageBox.Show("該当する住所がありません。", "郵便番号変換", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Else
                lstAddress.SelectedIndex = 0
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End Try

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click, lstAddress.DoubleClick

        If lstAddress.SelectedIndex < 0 Then Exit Sub
        objZipWebServiceReturn.Text = lstAddress.Text
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

End Class
