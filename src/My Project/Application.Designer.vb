Namespace My
    ' The Windows Forms application framework starts the program: frmMain is its main form and
    ' its default instance (My.Forms), which frmByomei_ORCA and frmDataSelect use as frmMain.
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Shindansyo_Jibai.frmMain
        End Sub
    End Class
End Namespace
