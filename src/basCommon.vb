Imports System.IO
Imports System.IO.Compression

Module basCommon

    '印刷プレビューの表題
    Public strViewCaption As String = ""
    '解凍ツール(zipはプログラム内で解凍するため使わない)
    Public strLhasaExe As String = ""

    ''' <summary>プログラムのフォルダ</summary>
    Public Function Get_AppPath() As String
        Return Application.StartupPath
    End Function

    ''' <summary>拡張子を除いたプログラム名(設定ファイルは プログラム名.ini)</summary>
    Public Function Get_AppExeName2() As String
        ' The name comes from the executing assembly's file, so renaming the executable also
        ' changes which ini file Get_IniFileName points to.
        Return Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    ''' <summary>設定ファイル(Get_Sys と同じ、プログラムの横の プログラム名.ini)</summary>
    Public Function Get_IniFileName() As String
        ' The Option, ORCA, ZipService and KaniPass sections used across the program all live in
        ' this one file.
        Return Application.StartupPath & "\" & Get_AppExeName2() & ".ini"
    End Function

    Public Function Get_CommandLine() As String
        ' Command() returns only the arguments after the program path, and frmMain_Load trims them
        ' before comparing.
        Return Command()
    End Function

    ''' <summary>和暦の日付 (intType 3: "R6/5/1" の形)</summary>
    Public Function Convert_Date_Wareki(ByVal dtmDate As Date, ByVal intType As Integer) As String
        Dim strEra As String
        Dim intBase As Integer
        ' Era start days are tested newest first, so the first match wins; the year is Year minus
        ' the base, so year 2024 in the R range gives 2024 - 2018 = 6 and, for month 5 day 1,
        ' R6/5/1 with month and day unpadded.
        If dtmDate >= #5/1/2019# Then
            strEra = "R" : intBase = 2018
        ElseIf dtmDate >= #1/8/1989# Then
            strEra = "H" : intBase = 1988
        ElseIf dtmDate >= #12/25/1926# Then
            strEra = "S" : intBase = 1925
        ElseIf dtmDate >= #7/30/1912# Then
            strEra = "T" : intBase = 1911
        Else
            strEra = "M" : intBase = 1867
        End If
        Return strEra & (dtmDate.Year - intBase) & "/" & dtmDate.Month & "/" & dtmDate.Day
    End Function

    ''' <summary>期間の日数(初日と末日を含む)</summary>
    Public Function Calc_Days(ByVal dtmFrom As Date, ByVal dtmTo As Date) As Integer
        ' Date drops the time of day and both ends count: day 1 to day 10 gives 9 + 1 = 10, the
        ' same day gives 1, and an end one day before the start gives 0.
        Return (dtmTo.Date - dtmFrom.Date).Days + 1
    End Function

    ''' <summary>満年齢</summary>
    Public Function Age(ByVal dtmBirth As Date, ByVal dtmToday As Date) As Integer
        ' Subtracts the years, then takes one off if this year's birthday has not come yet: born
        ' month 6 day 15, on month 6 day 14 the count drops by one. A birthday on the 29th of
        ' February counts from the 1st of March in other years.
        Age = dtmToday.Year - dtmBirth.Year
        If dtmToday.Month < dtmBirth.Month OrElse (dtmToday.Month = dtmBirth.Month AndAlso dtmToday.Day < dtmBirth.Day) Then Age -= 1
    End Function

    Public Function File_Found(ByVal strFile As String) As Boolean
        Return File.Exists(strFile)
    End Function

    Public Function Create_Forder(ByVal strForder As String) As Integer
        ' CreateDirectory also makes missing parent folders and does nothing when the folder
        ' already exists; an invalid path throws to the caller.
        Directory.CreateDirectory(strForder)
        Return 0
    End Function

    ''' <summary>保存ファイル名の指定(キャンセル時は "")</summary>
    Public Function Get_FileName(ByVal strDefaultName As String, ByVal strForder As String, ByVal strFilter As String, ByVal strTitle As String) As String
        Using dlg As New SaveFileDialog
            dlg.FileName = strDefaultName
            dlg.InitialDirectory = strForder
            dlg.Filter = strFilter
            dlg.Title = strTitle
            ' Returning inside Using still disposes the dialog; a cancel falls through to the
            ' empty string.
            If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function

    ''' <summary>グリッドの見出しと行をCSVに書き出す(成功時 0)</summary>
    Public Function DGV2CSV(ByVal dgv As DataGridView, ByVal strFile As String) As Integer
        Try
            ' The file is written as Shift_JIS, replacing any existing file; headers come from
            ' HeaderText, and a cell whose Value is Nothing becomes an empty field.
            Using sw As New StreamWriter(strFile, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
                Dim strCells As New List(Of String)
                For Each col As DataGridViewColumn In dgv.Columns
                    strCells.Add(CSV_Field(col.HeaderText))
                Next
                sw.WriteLine(String.Join(",", strCells))
                For Each row As DataGridViewRow In dgv.Rows
                    ' Skips the blank row a grid shows for adding data, so only real rows are
                    ' exported.
                    If row.IsNewRow Then Continue For
                    strCells.Clear()
                    For Each cell As DataGridViewCell In row.Cells
                        strCells.Add(CSV_Field(If(cell.Value Is Nothing, "", cell.Value.ToString)))
                    Next
                    sw.WriteLine(String.Join(",", strCells))
                Next
            End Using
            Return 0
        Catch ex As Exception
            ' Any failure, such as a file held open elsewhere, returns -1 with no message, so
            ' callers must show their own.
            Return -1
        End Try
    End Function

    Private Function CSV_Field(ByVal strValue As String) As String
        ' Every field is quoted and inner quotes are doubled, so a"b becomes "a""b" and commas or
        ' line breaks stay inside one field.
        Return """" & strValue.Replace("""", """""") & """"
    End Function

    ''' <summary>url を strFile へダウンロード(成功時 ""、失敗時はエラー内容)</summary>
    Public Function DownLoadFile_VBOnly(ByVal strURL As String, ByVal strFile As String) As String
        Try
            ' The target folder is made first because DownloadFile does not create it.
            Directory.CreateDirectory(Path.GetDirectoryName(strFile))
            Using wc As New System.Net.WebClient
                wc.DownloadFile(strURL, strFile)
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>zip を strForder へ解凍(同名のファイルは上書き)</summary>
    Public Function Decompression(ByVal strArchive As String, ByVal strForder As String, ByVal strTool As String) As Integer
        Using zip As ZipArchive = ZipFile.OpenRead(strArchive)
            For Each entry As ZipArchiveEntry In zip.Entries
                ' entry.Name drops any folder path inside the archive, so every file lands
                ' directly in strForder, and a later entry overwrites an earlier one of the same
                ' name.
                entry.ExtractToFile(Path.Combine(strForder, entry.Name), True)
            Next
        End Using
        Return 0
    End Function

End Module
