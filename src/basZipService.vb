Module basZipService

    '郵便番号変換サービス(1=使用)
    Public intZipWebService As Integer = 0
    Public strZipWebServiceAddress As String = ""
    Public strZipWebServiceSearchZip As String = ""
    Public objZipWebServiceReturn As System.Windows.Forms.TextBox

    Private Function Get_IniName() As String
        Return System.Windows.Forms.Application.StartupPath & "\" & Get_AppExeName2() & ".ini"
    End Function

    Public Function Get_Sys_ZipService() As Integer
        Dim strResult As New System.Text.StringBuilder(256)
        GetPrivateProfileString("ZipService", "Use", "0", strResult, 256, Get_IniName())
        intZipWebService = CInt(Val(strResult.ToString))
        GetPrivateProfileString("ZipService", "Address", "", strResult, 256, Get_IniName())
        strZipWebServiceAddress = strResult.ToString
        Return 0
    End Function

    Public Function Put_Sys_ZipService() As Integer
        WritePrivateProfileString("ZipService", "Use", intZipWebService.ToString, Get_IniName())
        WritePrivateProfileString("ZipService", "Address", strZipWebServiceAddress, Get_IniName())
        Return 0
    End Function

End Module
