Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Public Class frmByomeiMasterSearch

    '傷病名は 前の修飾語 + 病名 + 後の修飾語 で組み立てる
    Private strMae As String = ""
    Private strByomei As String = ""
    Private strAto As String = ""

    Private Sub frmByomeiMasterSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

        dgvData.Columns.Add("column1", "区分")
        dgvData.Columns.Add("column2", "名称")
        dgvData.Columns.Add("column3", "カナ名称")
        dgvData.Columns(0).Width = 70
        dgvData.Columns(1).Width = 200
        dgvData.Columns(2).Width = 220

        ' The caller sets objNowByomei (frmMain points it at txtByomei5), so an existing name
        ' starts as the middle part and modifiers are added around it.
        strByomei = objNowByomei.Text
        txtByomei.Text = strByomei

    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        Dim lngRTN As Integer
        Dim objCmd As Object
        Dim objRdr As Object
        Dim strSQL As String = "SELECT 区分,名称,カナ名称 FROM 傷病名マスタ WHERE 名称 LIKE @w OR カナ名称 LIKE @k ORDER BY 区分,カナ名称"

        dgvData.Rows.Clear()
        Cursor.Current = Cursors.WaitCursor

        ' objCmd and objRdr are Object, so the same late-bound calls drive either a SqlCommand or
        ' a SqlCeCommand; the connection is opened for this one search and closed below.
        If intDBType = 1 Then
            lngRTN = DB_Open_SQL()
            objCmd = New SqlCommand(strSQL, sqlCn)
        Else
            lngRTN = DB_Open_Compact()
            objCmd = New SqlCeCommand(strSQL, sqlCeCn)
        End If

        Try
            '名称・カナ名称（半角カナ）の部分一致
            objCmd.Parameters.AddWithValue("@w", "%" & txtWord.Text & "%")
            ' The kana pattern first converts the typed word to narrow katakana; an empty word
            ' gives "%%", which lists every row.
            objCmd.Parameters.AddWithValue("@k", "%" & StrConv(txtWord.Text, VbStrConv.Katakana Or VbStrConv.Narrow, &H411) & "%")
            objRdr = objCmd.ExecuteReader()
            Do While objRdr.Read()
                ' Rows with 区分 "Z" are shown as 修飾語 and all others as 病名; cmdSet_Click later reads
                ' only the 名称 column.
                dgvData.Rows.Add(If(objRdr.Item("区分").ToString = "Z", "修飾語", "病名"), objRdr.Item("名称").ToString, objRdr.Item("カナ名称").ToString)
            Loop
            objRdr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        If intDBType = 1 Then
            lngRTN = DB_Close_SQL()
        Else
            lngRTN = DB_Close_Compact()
        End If
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' One handler serves three buttons: cmdMae and cmdAto append, so modifiers stack, while cmdSet
    ''' replaces the middle. With strMae "A", strByomei "B" and strAto empty, choosing "C" with
    ''' cmdAto shows "ABC".
    ''' </summary>
    Private Sub cmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMae.Click, cmdAto.Click, cmdSet.Click

        If dgvData.CurrentRow Is Nothing Then Exit Sub

        Dim strWName As String = dgvData.CurrentRow.Cells(1).Value.ToString
        If sender Is cmdMae Then
            strMae = strMae & strWName
        ElseIf sender Is cmdAto Then
            strAto = strAto & strWName
        Else
            strByomei = strWName
        End If
        txtByomei.Text = strMae & strByomei & strAto

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Only OK writes back, so Cancel or the close box leaves the caller's text box unchanged.
        objNowByomei.Text = txtByomei.Text
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

End Class
