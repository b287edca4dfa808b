''' <summary>
''' Shows the program's assembly name and version, read by reflection at load, under the main form's
''' icon; OK only closes the form.
''' </summary>
Public Class frmAbout2

    Private Sub frmAbout2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

        Dim objName As System.Reflection.AssemblyName = GetType(frmAbout2).Assembly.GetName()
        lbTitle.Text = objName.Name
        lbVersion.Text = "バージョン " & objName.Version.ToString

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Me.Close()

    End Sub

End Class
