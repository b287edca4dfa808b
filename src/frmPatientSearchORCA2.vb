''' <summary>
''' Searches ORCA patients by part of the name or kana and passes the chosen one to the controls
''' held in the objORCAPatient globals. Search reads the shared NpgsqlDataRdr into the grid. OK or a
''' cell double-click loads full details with ORCA_Get_PatientData and copies them into those
''' controls.
''' </summary>
Public Class frmPatientSearchORCA2

    Private Sub frmPatientSearchORCA2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
        dgvData.Columns.Add("ptnum", "患者番号")
        dgvData.Columns.Add("name", "氏名")
        dgvData.Columns.Add("kana", "カナ")
        dgvData.Columns.Add("sex", "性別")
        dgvData.Columns.Add("birth", "生年月日")
    End Sub

    '氏名かカナの一部で検索
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        dgvData.Rows.Clear()
        ' The term is wrapped in %, for example ヤマ becomes %ヤマ%, and the same parameter is matched
        ' against both name and kana, so an empty box matches every patient. A nonzero result
        ' returns before the reader is touched.
        If Execute_QueryNpgSQL("SELECT n.ptnum, i.* FROM tbl_ptnum n INNER JOIN tbl_ptinf i ON n.ptid = i.ptid WHERE i.name LIKE @p0 OR i.kananame LIKE @p0 ORDER BY i.kananame, n.ptnum", 1, "%" & txtSearch.Text.Trim & "%") <> 0 Then Return
        Do While NpgsqlDataRdr.Read
            dgvData.Rows.Add(NpgsqlDataRdr("ptnum").ToString.Trim, NpgsqlDataRdr("name").ToString.Trim, NpgsqlDataRdr("kananame").ToString.Trim,
                             Convert_ORCASex(NpgsqlDataRdr("sex").ToString), Convert_ORCADate(NpgsqlDataRdr("birthday").ToString))
        Loop
        NpgsqlDataRdr.Close()
        If dgvData.Rows.Count = 0 Then MessageBox.Show("該当する患者がいません。", "患者検索", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '選んだ患者を呼び出し元へ
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click, dgvData.CellDoubleClick
        If dgvData.Rows.Count = 0 Then Return
        ' The row comes from the current cell, so the focused row decides the patient. Column 0
        ' holds ptnum.
        Dim strCode As String = dgvData.Rows(dgvData.CurrentCellAddress.Y).Cells(0).Value
        If ORCA_Get_PatientData(strCode) <> 0 Then Return
        objORCAPatientCode.Text = strCode
        objORCAPatientName.Text = strORCAPatientName
        objORCAPatientKana.Text = strORCAPatientKana
        ' The first sex control is optional, while objORCAPatientSex2 is always written.
        If objORCAPatientSex IsNot Nothing Then objORCAPatientSex.Text = strORCAPatientSex
        objORCAPatientSex2.Text = strORCAPatientSex
        objORCAPatientBirthday.Text = Convert_Date_Wareki(CDate(strORCAPatientBirth), 3)
        objORCAPatientZip.Text = strORCAPatientHomeZip
        objORCAPatientAddress.Text = strORCAPatientHomeAdd & strORCAPatientHomeAdd2
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
