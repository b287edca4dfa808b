''' <summary>
''' Edits the save folder, user details and printer name kept in shared globals. Load copies them
''' into the controls, and OK writes the trimmed values back and saves them with Put_Sys. Cancel
''' closes without changes.
''' </summary>
Public Class frmOption

    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

        txtSaveForder.Text = strSaveForderName
        txtUserName.Text = strUserName
        txtUserAdd.Text = strUserAdd
        txtUserTel.Text = strUserTel
        ' If listing the installed printers fails, the error is dropped and the list stays empty
        ' or partly filled, but the form still opens.
        Try
            For Each strName As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                cmbPrinter.Items.Add(strName)
            Next
        Catch ex As Exception
        End Try
        cmbPrinter.Text = strPrinterName

    End Sub

    Private Sub cmdForder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForder.Click

        ' The dialog starts at the folder currently typed, and the box changes only when the user
        ' confirms with OK.
        FolderBrowserDialog1.SelectedPath = txtSaveForder.Text
        If FolderBrowserDialog1.ShowDialog(Me) = DialogResult.OK Then txtSaveForder.Text = FolderBrowserDialog1.SelectedPath

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        strSaveForderName = txtSaveForder.Text.Trim
        strUserName = txtUserName.Text.Trim
        strUserAdd = txtUserAdd.Text.Trim
        strUserTel = txtUserTel.Text.Trim
        strPrinterName = cmbPrinter.Text.Trim
        Put_Sys()
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

End Class
