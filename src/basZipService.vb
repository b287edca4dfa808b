''' <summary>
''' Keeps the postal-code lookup settings from the [ZipService] ini section, plus the request that
''' cmdZip_Click sets before opening frmZipService. Use is read through Val, so a missing or
''' non-numeric value becomes 0, and frmMain enables its zip button only when the value equals 1.
''' </summary>
Module basZipService

    '郵便番号変換サービス(1=使用)
    Public intZipWebService As Integer = 0
    Public strZipWebServiceAddress As String = ""
    Public strZipWebServiceSearchZip As String = ""
    Public objZipWebServiceReturn As System.Windows.Forms.TextBox


    Public Function Get_Sys_ZipService() As Integer
        Dim strResult As New System.Text.StringBuilder(256)
        GetPrivateProfileString("ZipService", "Use", "0", strResult, strResult.Capacity, Get_IniFileName())
        intZipWebService = CInt(Val(strResult.ToString))
        GetPrivateProfileString("ZipService", "Address", "", strResult, strResult.Capacity, Get_IniFileName())
        strZipWebServiceAddress = strResult.ToString
        Return 0
    End Function

    Public Function Put_Sys_ZipService() As Integer
        WritePrivateProfileString("ZipService", "Use", intZipWebService.ToString, Get_IniFileName())
        WritePrivateProfileString("ZipService", "Address", strZipWebServiceAddress, Get_IniFileName())
        Return 0
    End Function

End Module
