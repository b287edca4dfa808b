' Loads one patient record from a SQL query into the form's controls, and opens a lookup dialog
' whose chosen text is copied back into a form control. Two loaders do the same column-to-control
' mapping. Set_Data_Compact reads basADOdotNet.SqlCeResultSet after Execute_Query_Compact, and
' Set_Data reads basADOdotNet.sqlDataRdr after Execute_Query; each uses only the first returned
' row. The chkPerson checkbox decides whether only identity and address fields are filled or the
' injury, treatment, attachment and doctor fields as well. intWFlag decides whether three more
' date and outcome columns are read. Show_InputData passes data to and from frmSansyoInput through
' the fields strNowKanjyaCode, strNowSansyoWord and objNowSansyo, which are set before the modal
' dialog opens and read after it closes.
Imports System.Data.SqlServerCe

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs strWSQL through Execute_Query_Compact with 1 as the second argument, then copies
    ''' columns of the first row into the form. Returns 0 when the Try block finishes. If
    ''' Execute_Query_Compact itself throws, the return variable was never assigned and the Integer
    ''' default 0 comes back as well, so a result of 0 alone does not tell success from that
    ''' failure.
    ''' </summary>
    Private Function Set_Data_Compact(ByVal strWSQL As String, ByVal intWFlag As Integer) As Integer

        Try
            ' For example, if this call returns 5 and CDate later throws on a bad birth date, the
            ' function returns 5. Otherwise the assignment at the end of the Try block replaces it
            ' with 0.
            Set_Data_Compact = basADOdotNet.Execute_Query_Compact(strWSQL, 1)

            ' The wait cursor covers the row read and the control updates. It is put back both in
            ' the Catch and after End Try.
            Cursor.Current = Cursors.WaitCursor

            ' A null result set, or one with no rows, leaves every control unchanged and still
            ' returns 0.
            If basADOdotNet.SqlCeResultSet IsNot Nothing AndAlso basADOdotNet.SqlCeResultSet.HasRows Then
                Do While (basADOdotNet.SqlCeResultSet.Read())
                    ' The identity fields down to the birth date are written without a blank
                    ' check, so an empty column clears the control.
                    txtCode.Text = basADOdotNet.SqlCeResultSet.Item("患者番号").ToString.Trim()
                    txtName.Text = basADOdotNet.SqlCeResultSet.Item("氏名").ToString.Trim()
                    txtKana.Text = basADOdotNet.SqlCeResultSet.Item("カナ氏名").ToString.Trim()
                    cmbSex.Text = basADOdotNet.SqlCeResultSet.Item("性別").ToString.Trim()
                    ' The column goes through ToString and CDate before Convert_Date_Wareki with
                    ' mode 3. A NULL birth date becomes an empty string, CDate throws, and the
                    ' Catch shows the message. Controls set above stay filled, and nothing below
                    ' is loaded.
                    txtBirth.Text = Convert_Date_Wareki(CDate(basADOdotNet.SqlCeResultSet.Item("生年月日").ToString.Trim()), 3)

                    ' From here on, the Trim().Length > 0 guard skips both NULL columns
                    ' (DBNull.ToString is empty) and whitespace-only ones. A skipped column leaves
                    ' the control holding whatever it showed before this call.
                    If basADOdotNet.SqlCeResultSet.Item("郵便番号").ToString.Trim().Length > 0 Then
                        txtZip.Text = basADOdotNet.SqlCeResultSet.Item("郵便番号").ToString.Trim()
                    End If

                    If basADOdotNet.SqlCeResultSet.Item("住所").ToString.Trim().Length > 0 Then
                        txtAddress.Text = basADOdotNet.SqlCeResultSet.Item("住所").ToString.Trim()
                    End If

                    ' With chkPerson checked, only the identity and address fields above are
                    ' loaded. The injury, treatment and doctor controls and strPDFFileName then
                    ' keep their previous values.
                    If chkPerson.Checked = False Then
                        ' Injury 1 has no blank check and no Trim, unlike injuries 2 to 5. Its
                        ' text keeps surrounding spaces, and an empty column clears the box.
                        txtByomei1.Text = basADOdotNet.SqlCeResultSet.Item("傷病名1").ToString
                        ' The raw column object, not its text, goes straight into Value, and
                        ' neither injury 1 date is checked for blank first.
                        txtSDay1.Value = basADOdotNet.SqlCeResultSet.Item("開始日1")
                        txtEDay1.Value = basADOdotNet.SqlCeResultSet.Item("終了日1")

                        If basADOdotNet.SqlCeResultSet.Item("見込み1").ToString.Trim().Length > 0 Then
                            cmbMikomi1.Text = basADOdotNet.SqlCeResultSet.Item("見込み1").ToString.Trim()
                        End If

                        ' Each of injuries 2 to 5 is loaded as a group only when its name column
                        ' is non-blank. When the name is empty, that slot's dates and 見込み column
                        ' are not read at all, even if they hold data.
                        If basADOdotNet.SqlCeResultSet.Item("傷病名2").ToString.Trim().Length > 0 Then
                            txtByomei2.Text = basADOdotNet.SqlCeResultSet.Item("傷病名2").ToString.Trim()
                            txtSDay2.Value = basADOdotNet.SqlCeResultSet.Item("開始日2")
                            txtEDay2.Value = basADOdotNet.SqlCeResultSet.Item("終了日2")

                            If basADOdotNet.SqlCeResultSet.Item("見込み2").ToString.Trim().Length > 0 Then
                                cmbMikomi2.Text = basADOdotNet.SqlCeResultSet.Item("見込み2").ToString.Trim()
                            End If
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("傷病名3").ToString.Trim().Length > 0 Then
                            txtByomei3.Text = basADOdotNet.SqlCeResultSet.Item("傷病名3").ToString.Trim()
                            txtSDay3.Value = basADOdotNet.SqlCeResultSet.Item("開始日3")
                            txtEDay3.Value = basADOdotNet.SqlCeResultSet.Item("終了日3")

                            If basADOdotNet.SqlCeResultSet.Item("見込み3").ToString.Trim().Length > 0 Then
                                cmbMikomi3.Text = basADOdotNet.SqlCeResultSet.Item("見込み3").ToString.Trim()
                            End If
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("傷病名4").ToString.Trim().Length > 0 Then
                            txtByomei4.Text = basADOdotNet.SqlCeResultSet.Item("傷病名4").ToString.Trim()
                            txtSDay4.Value = basADOdotNet.SqlCeResultSet.Item("開始日4")
                            txtEDay4.Value = basADOdotNet.SqlCeResultSet.Item("終了日4")

                            If basADOdotNet.SqlCeResultSet.Item("見込み4").ToString.Trim().Length > 0 Then
                                cmbMikomi4.Text = basADOdotNet.SqlCeResultSet.Item("見込み4").ToString.Trim()
                            End If
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("傷病名5").ToString.Trim().Length > 0 Then
                            txtByomei5.Text = basADOdotNet.SqlCeResultSet.Item("傷病名5").ToString.Trim()
                            txtSDay5.Value = basADOdotNet.SqlCeResultSet.Item("開始日5")
                            txtEDay5.Value = basADOdotNet.SqlCeResultSet.Item("終了日5")

                            If basADOdotNet.SqlCeResultSet.Item("見込み5").ToString.Trim().Length > 0 Then
                                cmbMikomi5.Text = basADOdotNet.SqlCeResultSet.Item("見込み5").ToString.Trim()
                            End If
                        End If

                        ' 受傷日 is assigned as the raw object with no blank check, like the injury 1
                        ' dates.
                        txtJyusyoDay.Value = basADOdotNet.SqlCeResultSet.Item("受傷日")

                        If basADOdotNet.SqlCeResultSet.Item("症状経過").ToString.Trim().Length > 0 Then
                            txtKeika.Text = basADOdotNet.SqlCeResultSet.Item("症状経過").ToString.Trim()
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("検査所見").ToString.Trim().Length > 0 Then
                            txtSyoken.Text = basADOdotNet.SqlCeResultSet.Item("検査所見").ToString.Trim()
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("意識障害").ToString.Trim().Length > 0 Then
                            cmbIshiki.Text = basADOdotNet.SqlCeResultSet.Item("意識障害").ToString.Trim()
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("意識障害程度").ToString.Trim().Length > 0 Then
                            txtTeido.Text = basADOdotNet.SqlCeResultSet.Item("意識障害程度").ToString.Trim()
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("意識障害期間").ToString.Trim().Length > 0 Then
                            txtKeizoku.Text = basADOdotNet.SqlCeResultSet.Item("意識障害期間").ToString.Trim()
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("既往症の有無").ToString.Trim().Length > 0 Then
                            cmbKiou.Text = basADOdotNet.SqlCeResultSet.Item("既往症の有無").ToString.Trim()
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("既往症").ToString.Trim().Length > 0 Then
                            txtKiou.Text = basADOdotNet.SqlCeResultSet.Item("既往症").ToString.Trim()
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("後遺症の有無").ToString.Trim().Length > 0 Then
                            cmbKoisyo.Text = basADOdotNet.SqlCeResultSet.Item("後遺症の有無").ToString.Trim()
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("入院日数").ToString.Trim().Length > 0 Then
                            txtNNisu.Text = basADOdotNet.SqlCeResultSet.Item("入院日数").ToString.Trim()
                        End If

                        ' For these period columns the guard tests the text form, but the raw
                        ' column object is what gets assigned. A non-blank value therefore has to
                        ' be something the control's Value accepts.
                        If basADOdotNet.SqlCeResultSet.Item("入院開始").ToString.Trim().Length > 0 Then
                            txtNday1.Value = basADOdotNet.SqlCeResultSet.Item("入院開始")
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("入院終了").ToString.Trim().Length > 0 Then
                            txtNday2.Value = basADOdotNet.SqlCeResultSet.Item("入院終了")
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("通院日数").ToString.Trim().Length > 0 Then
                            txtGNisu.Text = basADOdotNet.SqlCeResultSet.Item("通院日数").ToString.Trim()
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("通院開始").ToString.Trim().Length > 0 Then
                            txtGDay1.Value = basADOdotNet.SqlCeResultSet.Item("通院開始")
                        End If
                        If basADOdotNet.SqlCeResultSet.Item("通院終了").ToString.Trim().Length > 0 Then
                            txtGDay2.Value = basADOdotNet.SqlCeResultSet.Item("通院終了")
                        End If
                        If basADOdotNet.SqlCeResultSet.Item("実日数").ToString.Trim().Length > 0 Then
                            txtNisu.Text = basADOdotNet.SqlCeResultSet.Item("実日数").ToString.Trim()
                        End If

                        ' Same guard-then-raw-object pattern as the hospital and outpatient dates
                        ' above.
                        If basADOdotNet.SqlCeResultSet.Item("ギプス開始").ToString.Trim().Length > 0 Then
                            txtGipsDay1.Value = basADOdotNet.SqlCeResultSet.Item("ギプス開始")
                        End If
                        If basADOdotNet.SqlCeResultSet.Item("ギプス終了").ToString.Trim().Length > 0 Then
                            txtGipsDay2.Value = basADOdotNet.SqlCeResultSet.Item("ギプス終了")
                        End If
                        If basADOdotNet.SqlCeResultSet.Item("固定具").ToString.Trim().Length > 0 Then
                            txtKotei.Text = basADOdotNet.SqlCeResultSet.Item("固定具").ToString.Trim()
                        End If

                        If basADOdotNet.SqlCeResultSet.Item("付添日数").ToString.Trim().Length > 0 Then
                            txtKNisu.Text = basADOdotNet.SqlCeResultSet.Item("付添日数").ToString.Trim()
                        End If
                        If basADOdotNet.SqlCeResultSet.Item("付添看護開始").ToString.Trim().Length > 0 Then
                            txtKangoDay1.Value = basADOdotNet.SqlCeResultSet.Item("付添看護開始")
                        End If
                        If basADOdotNet.SqlCeResultSet.Item("付添看護終了").ToString.Trim().Length > 0 Then
                            txtKangoDay2.Value = basADOdotNet.SqlCeResultSet.Item("付添看護終了")
                        End If
                        If basADOdotNet.SqlCeResultSet.Item("付添理由").ToString.Trim().Length > 0 Then
                            txtRiyu.Text = basADOdotNet.SqlCeResultSet.Item("付添理由").ToString.Trim()
                        End If
                        ' strPDFFileName is assigned on both branches. A record with no file name
                        ' therefore clears any name left by a previously loaded record instead of
                        ' keeping it.
                        If basADOdotNet.SqlCeResultSet.Item("ファイル名").ToString.Trim().Length > 0 Then
                            strPDFFileName = basADOdotNet.SqlCeResultSet.Item("ファイル名").ToString.Trim()
                        Else
                            strPDFFileName = ""
                        End If
                        ' Only intWFlag = 1 reads 診断日, 作成日 and 転帰. Any other value, such as 0 or
                        ' 2, leaves those three controls as they were, and the query used for
                        ' those flags need not return these columns, since they are never
                        ' accessed.
                        If intWFlag = 1 Then
                            txtShindanDay.Value = basADOdotNet.SqlCeResultSet.Item("診断日")
                            txtSakuseiDay.Value = basADOdotNet.SqlCeResultSet.Item("作成日")
                            If basADOdotNet.SqlCeResultSet.Item("転帰").ToString.Trim().Length > 0 Then
                                cmbTenki.Text = basADOdotNet.SqlCeResultSet.Item("転帰").ToString.Trim()
                            End If
                        End If

                        ' The doctor name is set unconditionally inside this branch, so a blank
                        ' column clears the combo text.
                        cmbDoctor.Text = basADOdotNet.SqlCeResultSet.Item("医師名").ToString.Trim()

                    End If
                    ' Exit Do ends the loop after its first pass, so it acts as a single row read.
                    ' With three matching rows, only the first fills the form, and which record
                    ' appears depends on the order the query returns.
                    Exit Do
                Loop
                ' Closed inside the HasRows branch after the single row has been copied.
                basADOdotNet.SqlCeResultSet.Close()
            End If

            ' Reached only when nothing earlier in the Try block threw.
            Set_Data_Compact = 0
        Catch exp As Exception
            ' The cursor is reset before the message box so the box does not appear under the wait
            ' cursor.
            Cursor.Current = Cursors.Default
            ' The exception is reported here and not rethrown. The caller sees the failure only
            ' through this box and the return value.
            MessageBox.Show(exp.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Same as Set_Data_Compact but reads through Execute_Query and sqlDataRdr. The column names
    ''' and the intWFlag and chkPerson rules match, so a change to one usually needs the same change
    ''' in the other.
    ''' </summary>
    Private Function Set_Data(ByVal strWSQL As String, ByVal intWFlag As Integer) As Integer

        Try
            ' As in Set_Data_Compact, this value survives only if an exception is thrown later in the
            ' Try block.
            Set_Data = basADOdotNet.Execute_Query(strWSQL, 1)

            Cursor.Current = Cursors.WaitCursor

            ' Same entry condition as the compact loader, applied to sqlDataRdr: no reader, or no
            ' rows, changes nothing.
            If basADOdotNet.sqlDataRdr IsNot Nothing AndAlso basADOdotNet.sqlDataRdr.HasRows Then
                Do While (basADOdotNet.sqlDataRdr.Read())
                    txtCode.Text = basADOdotNet.sqlDataRdr.Item("患者番号").ToString.Trim()
                    txtName.Text = basADOdotNet.sqlDataRdr.Item("氏名").ToString.Trim()
                    txtKana.Text = basADOdotNet.sqlDataRdr.Item("カナ氏名").ToString.Trim()
                    cmbSex.Text = basADOdotNet.sqlDataRdr.Item("性別").ToString.Trim()
                    ' A NULL or unparsable birth date makes CDate throw here. The remaining
                    ' columns are then skipped and the warning box appears.
                    txtBirth.Text = Convert_Date_Wareki(CDate(basADOdotNet.sqlDataRdr.Item("生年月日").ToString.Trim()), 3)

                    If basADOdotNet.sqlDataRdr.Item("郵便番号").ToString.Trim().Length > 0 Then
                        txtZip.Text = basADOdotNet.sqlDataRdr.Item("郵便番号").ToString.Trim()
                    End If
                    ' Unlike Set_Data_Compact, the address is written even when blank, so an empty
                    ' column clears the field here.
                    txtAddress.Text = basADOdotNet.sqlDataRdr.Item("住所").ToString.Trim()

                    ' Everything from the injuries to the doctor name is loaded only while
                    ' chkPerson is unchecked.
                    If chkPerson.Checked = False Then
                        ' Injury 1 is again untrimmed and unconditional, while slots 2 to 5 each
                        ' depend on a non-blank name.
                        txtByomei1.Text = basADOdotNet.sqlDataRdr.Item("傷病名1").ToString
                        txtSDay1.Value = basADOdotNet.sqlDataRdr.Item("開始日1")
                        txtEDay1.Value = basADOdotNet.sqlDataRdr.Item("終了日1")
                        If basADOdotNet.sqlDataRdr.Item("見込み1").ToString.Trim().Length > 0 Then
                            cmbMikomi1.Text = basADOdotNet.sqlDataRdr.Item("見込み1").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("傷病名2").ToString.Trim().Length > 0 Then
                            txtByomei2.Text = basADOdotNet.sqlDataRdr.Item("傷病名2").ToString.Trim()
                            txtSDay2.Value = basADOdotNet.sqlDataRdr.Item("開始日2")
                            txtEDay2.Value = basADOdotNet.sqlDataRdr.Item("終了日2")

                            If basADOdotNet.sqlDataRdr.Item("見込み2").ToString.Trim().Length > 0 Then
                                cmbMikomi2.Text = basADOdotNet.sqlDataRdr.Item("見込み2").ToString.Trim()
                            End If
                        End If
                        If basADOdotNet.sqlDataRdr.Item("傷病名3").ToString.Trim().Length > 0 Then
                            txtByomei3.Text = basADOdotNet.sqlDataRdr.Item("傷病名3").ToString.Trim()
                            txtSDay3.Value = basADOdotNet.sqlDataRdr.Item("開始日3")
                            txtEDay3.Value = basADOdotNet.sqlDataRdr.Item("終了日3")

                            If basADOdotNet.sqlDataRdr.Item("見込み3").ToString.Trim().Length > 0 Then
                                cmbMikomi3.Text = basADOdotNet.sqlDataRdr.Item("見込み3").ToString.Trim()
                            End If
                        End If

                        If basADOdotNet.sqlDataRdr.Item("傷病名4").ToString.Trim().Length > 0 Then
                            txtByomei4.Text = basADOdotNet.sqlDataRdr.Item("傷病名4").ToString.Trim()
                            txtSDay4.Value = basADOdotNet.sqlDataRdr.Item("開始日4")
                            txtEDay4.Value = basADOdotNet.sqlDataRdr.Item("終了日4")

                            If basADOdotNet.sqlDataRdr.Item("見込み4").ToString.Trim().Length > 0 Then
                                cmbMikomi4.Text = basADOdotNet.sqlDataRdr.Item("見込み4").ToString.Trim()
                            End If
                        End If

                        If basADOdotNet.sqlDataRdr.Item("傷病名5").ToString.Trim().Length > 0 Then
                            txtByomei5.Text = basADOdotNet.sqlDataRdr.Item("傷病名5").ToString.Trim()
                            txtSDay5.Value = basADOdotNet.sqlDataRdr.Item("開始日5")
                            txtEDay5.Value = basADOdotNet.sqlDataRdr.Item("終了日5")

                            If basADOdotNet.sqlDataRdr.Item("見込み5").ToString.Trim().Length > 0 Then
                                cmbMikomi5.Text = basADOdotNet.sqlDataRdr.Item("見込み5").ToString.Trim()
                            End If
                        End If

                        txtJyusyoDay.Value = basADOdotNet.sqlDataRdr.Item("受傷日")

                        If basADOdotNet.sqlDataRdr.Item("症状経過").ToString.Trim().Length > 0 Then
                            txtKeika.Text = basADOdotNet.sqlDataRdr.Item("症状経過").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("検査所見").ToString.Trim().Length > 0 Then
                            txtSyoken.Text = basADOdotNet.sqlDataRdr.Item("検査所見").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("意識障害").ToString.Trim().Length > 0 Then
                            cmbIshiki.Text = basADOdotNet.sqlDataRdr.Item("意識障害").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("意識障害程度").ToString.Trim().Length > 0 Then
                            txtTeido.Text = basADOdotNet.sqlDataRdr.Item("意識障害程度").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("意識障害期間").ToString.Trim().Length > 0 Then
                            txtKeizoku.Text = basADOdotNet.sqlDataRdr.Item("意識障害期間").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("既往症の有無").ToString.Trim().Length > 0 Then
                            cmbKiou.Text = basADOdotNet.sqlDataRdr.Item("既往症の有無").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("既往症").ToString.Trim().Length > 0 Then
                            txtKiou.Text = basADOdotNet.sqlDataRdr.Item("既往症").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("後遺症の有無").ToString.Trim().Length > 0 Then
                            cmbKoisyo.Text = basADOdotNet.sqlDataRdr.Item("後遺症の有無").ToString.Trim()
                        End If

                        ' Here the period dates are read before their day count. Each column goes
                        ' to its own control, so the order has no effect on the result.
                        If basADOdotNet.sqlDataRdr.Item("入院開始").ToString.Trim().Length > 0 Then
                            txtNday1.Value = basADOdotNet.sqlDataRdr.Item("入院開始")
                        End If

                        If basADOdotNet.sqlDataRdr.Item("入院終了").ToString.Trim().Length > 0 Then
                            txtNday2.Value = basADOdotNet.sqlDataRdr.Item("入院終了")
                        End If
                        If basADOdotNet.sqlDataRdr.Item("入院日数").ToString.Trim().Length > 0 Then
                            txtNNisu.Text = basADOdotNet.sqlDataRdr.Item("入院日数").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("通院開始").ToString.Trim().Length > 0 Then
                            txtGDay1.Value = basADOdotNet.sqlDataRdr.Item("通院開始")
                        End If
                        If basADOdotNet.sqlDataRdr.Item("通院終了").ToString.Trim().Length > 0 Then
                            txtGDay2.Value = basADOdotNet.sqlDataRdr.Item("通院終了")
                        End If
                        If basADOdotNet.sqlDataRdr.Item("通院日数").ToString.Trim().Length > 0 Then
                            txtGNisu.Text = basADOdotNet.sqlDataRdr.Item("通院日数").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("実日数").ToString.Trim().Length > 0 Then
                            txtNisu.Text = basADOdotNet.sqlDataRdr.Item("実日数").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("ギプス開始").ToString.Trim().Length > 0 Then
                            txtGipsDay1.Value = basADOdotNet.sqlDataRdr.Item("ギプス開始")
                        End If
                        If basADOdotNet.sqlDataRdr.Item("ギプス終了").ToString.Trim().Length > 0 Then
                            txtGipsDay2.Value = basADOdotNet.sqlDataRdr.Item("ギプス終了")
                        End If
                        If basADOdotNet.sqlDataRdr.Item("固定具").ToString.Trim().Length > 0 Then
                            txtKotei.Text = basADOdotNet.sqlDataRdr.Item("固定具").ToString.Trim()
                        End If

                        If basADOdotNet.sqlDataRdr.Item("付添看護開始").ToString.Trim().Length > 0 Then
                            txtKangoDay1.Value = basADOdotNet.sqlDataRdr.Item("付添看護開始")
                        End If
                        If basADOdotNet.sqlDataRdr.Item("付添看護終了").ToString.Trim().Length > 0 Then
                            txtKangoDay2.Value = basADOdotNet.sqlDataRdr.Item("付添看護終了")
                        End If
                        If basADOdotNet.sqlDataRdr.Item("付添日数").ToString.Trim().Length > 0 Then
                            txtKNisu.Text = basADOdotNet.sqlDataRdr.Item("付添日数").ToString.Trim()
                        End If
                        If basADOdotNet.sqlDataRdr.Item("付添理由").ToString.Trim().Length > 0 Then
                            txtRiyu.Text = basADOdotNet.sqlDataRdr.Item("付添理由").ToString.Trim()
                        End If
                        ' Both branches assign strPDFFileName, so no file name carries over from
                        ' the record shown before.
                        If basADOdotNet.sqlDataRdr.Item("ファイル名").ToString.Trim().Length > 0 Then
                            strPDFFileName = basADOdotNet.sqlDataRdr.Item("ファイル名").ToString.Trim()
                        Else
                            strPDFFileName = ""
                        End If
                        ' Any intWFlag other than 1 skips these three columns entirely.
                        If intWFlag = 1 Then
                            txtShindanDay.Value = basADOdotNet.sqlDataRdr.Item("診断日")
                            txtSakuseiDay.Value = basADOdotNet.sqlDataRdr.Item("作成日")
                            If basADOdotNet.sqlDataRdr.Item("転帰").ToString.Trim().Length > 0 Then
                                cmbTenki.Text = basADOdotNet.sqlDataRdr.Item("転帰").ToString.Trim()
                            End If
                        End If

                        cmbDoctor.Text = basADOdotNet.sqlDataRdr.Item("医師名").ToString.Trim()

                    End If
                    ' Only the first row is used; any further rows are ignored.
                    Exit Do
                Loop
                basADOdotNet.sqlDataRdr.Close()
            End If

            ' Replaces the query result with 0 once every step has succeeded.
            Set_Data = 0
        Catch exp As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(exp.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Opens frmSansyoInput modally for the patient in txtCode. If the dialog leaves a non-empty
    ''' strNowSansyoWord, that text is copied into the control referenced by objNowSansyo. Returns 0
    ''' on every path, including the early exit, where the Integer default applies.
    ''' </summary>
    Private Function Show_InputData() As Integer
        Dim objForm As Shindansyo_Jibai.frmSansyoInput
        '   表示処理

        If txtCode.Text.Length = 0 Then
            ' With no patient code, the dialog is not opened and no control changes.
            Exit Function
        End If

        ' The dialog's constructor takes no arguments, so the current code is stored in
        ' strNowKanjyaCode before the dialog is created and shown.
        strNowKanjyaCode = txtCode.Text
        '   作成
        objForm = New frmSansyoInput()
        ' Kept out of the taskbar and shown with Me as owner, so it stays above this form and
        ' blocks it until closed.
        objForm.ShowInTaskbar = False
        objForm.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, hence the explicit Dispose.
        ' The chosen word is read afterwards from strNowSansyoWord, a field that outlives the
        ' disposed dialog.
        objForm.Dispose()

        ' An empty word leaves objNowSansyo's text unchanged rather than clearing it.
        If strNowSansyoWord.Length > 0 Then
            '   欄名称が渡されていれば書込む
            objNowSansyo.Text = strNowSansyoWord
        End If

        Show_InputData = 0
    End Function

End Class
