Imports Shindansyo_Jibai

''' <summary>Starts the program once, as a new user does, and reads its database for the tests.</summary>
Public Module App

    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly IniFile As String = Path.Combine(Folder, "ShindansyoJibai.ini")
    Public Main As frmMain
    Public TrialText As String = ""
    Public StartIni As String = ""

    ''' <summary>The first start on a fresh folder: trial dialog → 試用, then the database dialog → Compact.</summary>
    Public Sub Start()
        If Main IsNot Nothing Then Return
        File.Delete(IniFile)
        File.Delete(Path.Combine(Folder, "shindansyo_jibai.sdf"))
        UI.Expect(Of frmKaniPass)(Sub(f)
                                      TrialText = f.lbRestDay.Text
                                      f.cmdTrial.PerformClick()
                                  End Sub)
        UI.Expect(Of frmOptionDB3)(Sub(f)
                                       f.rdoCompact.Checked = True
                                       f.cmdOk.PerformClick()
                                   End Sub)
        UI.Run(Sub()
                   Main = Global.Shindansyo_Jibai.My.MyProject.Forms.frmMain
                   Main.Show()
               End Sub)
        StartIni = File.ReadAllText(IniFile)
    End Sub

    ''' <summary>The SQL Server database of this run, on the TdsServer stand-in (stubs/start.sh).</summary>
    Public ReadOnly SqlDatabase As String = "jibai" & Date.Now.Ticks

    ''' <summary>Puts the open program on engine 1 (SQL Server) or 0 (Compact) by ツール→データベース設定.</summary>
    Public Sub Use(ByVal intEngine As Integer)
        Start()
        If (intDBType = 1) = (intEngine = 1) Then Return
        UI.Expect(Of frmOptionDB3)(Sub(f)
                                       f.rdoSQL.Checked = intEngine = 1
                                       f.rdoCompact.Checked = intEngine <> 1
                                       f.txtServer.Text = "127.0.0.1,14330"
                                       f.txtDBName.Text = SqlDatabase
                                       f.txtUser.Text = "sa"
                                       f.txtPassword.Text = "x"
                                       f.cmdOk.PerformClick()
                                   End Sub)
        UI.Run(Sub() Main.mnuToolDB.PerformClick())
    End Sub

    ''' <summary>Runs a query through the program's own database layer; each row as column → value.</summary>
    Public Function Rows(ByVal strSQL As String) As List(Of Dictionary(Of String, Object))
        Dim list As New List(Of Dictionary(Of String, Object))
        UI.Run(Sub()
                   Dim rdr As Object
                   If intDBType = 1 Then
                       DB_Open_SQL() : Execute_Query(strSQL, 1) : rdr = basADOdotNet.sqlDataRdr
                   Else
                       DB_Open_Compact() : rdr = New System.Data.SqlServerCe.SqlCeCommand(strSQL, basADOdotNet.sqlCeCn).ExecuteReader()
                   End If
                   While rdr.Read()
                       Dim row As New Dictionary(Of String, Object)
                       For i As Integer = 0 To rdr.FieldCount - 1
                           row(rdr.GetName(i)) = rdr.GetValue(i)
                       Next
                       list.Add(row)
                   End While
                   rdr.Close()
                   If intDBType = 1 Then DB_Close_SQL() Else DB_Close_Compact()
               End Sub)
        Return list
    End Function

    ''' <summary>Raises a control's event as the user's action would (OnEnter, OnDoubleClick, ...).</summary>
    Public Sub Raise(ByVal ctl As Control, ByVal strMethod As String)
        ctl.GetType().GetMethod(strMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

End Module

Public Module Certificate

    ''' <summary>Fills the main window with a certificate that passes Check_Data.</summary>
    Public Sub Fill(ByVal strCode As String, ByVal strName As String, ByVal dtmSakusei As Date, Optional ByVal strDoctor As String = "医師A")
        With App.Main
            .txtCode.Text = strCode
            .txtName.Text = strName
            .txtKana.Text = "テスト"
            .cmbSex.Text = "男"
            .txtBirth.Text = "S55/4/1"
            .txtByomei1.Text = "頚椎捻挫"
            .txtSDay1.Value = #5/1/2024#
            .txtJyusyoDay.Value = #4/30/2024#
            .txtKeika.Text = "経過" & dtmSakusei.ToString("MMdd")
            .txtGDay1.Value = #5/1/2024#
            .txtGDay2.Value = #5/31/2024#
            .txtShindanDay.Value = dtmSakusei
            .txtSakuseiDay.Value = dtmSakusei
            .cmbDoctor.Text = strDoctor
        End With
    End Sub

    ''' <summary>Fills and saves with 登録.</summary>
    Public Sub Save(ByVal strCode As String, ByVal strName As String, ByVal dtmSakusei As Date, Optional ByVal strDoctor As String = "医師A")
        UI.Run(Sub()
                   Fill(strCode, strName, dtmSakusei, strDoctor)
                   App.Main.cmdSave.PerformClick()
               End Sub)
    End Sub

End Module
