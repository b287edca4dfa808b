' Four buttons share one pattern: each stores its own diagnosis-name text box in objNowByomei,
' then opens a new frmByomeiMasterSearch as a modal dialog owned by this form and disposes of it
' once it closes.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "病名１を検索する"
    Private Sub cmdByomei1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdByomei1.Click
        '現在指しているテキストボックスの参照を渡す
        objNowByomei = txtByomei1
        '診断名検索フォームを開く
        Dim frmSearchByomei As New frmByomeiMasterSearch
        frmSearchByomei.ShowInTaskbar = False
        ' ShowDialog blocks until the search form closes, so objNowByomei stays set to txtByomei1
        ' throughout unless other code changes it.
        frmSearchByomei.ShowDialog(Me)
        ' A form shown with ShowDialog is hidden rather than disposed when it closes, so it is
        ' released here, and each click builds a new one.
        frmSearchByomei.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Same steps as cmdByomei1_Click, targeting txtByomei2.
    ''' </summary>
    Private Sub cmdByomei2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdByomei2.Click
        '現在指しているテキストボックスの参照を渡す
        objNowByomei = txtByomei2
        '診断名検索フォームを開く
        Dim frmSearchByomei As New frmByomeiMasterSearch
        frmSearchByomei.ShowInTaskbar = False
        frmSearchByomei.ShowDialog(Me)
        frmSearchByomei.Dispose()

    End Sub

    ''' <summary>
    ''' Same steps, targeting txtByomei3.
    ''' </summary>
    Private Sub cmdByomei3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdByomei3.Click
        '現在指しているテキストボックスの参照を渡す
        objNowByomei = txtByomei3
        '診断名検索フォームを開く
        Dim frmSearchByomei As New frmByomeiMasterSearch
        frmSearchByomei.ShowInTaskbar = False
        frmSearchByomei.ShowDialog(Me)
        frmSearchByomei.Dispose()

    End Sub

    ''' <summary>
    ''' Same steps, targeting txtByomei4.
    ''' </summary>
    Private Sub cmdByomei4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdByomei4.Click
        '現在指しているテキストボックスの参照を渡す
        objNowByomei = txtByomei4
        '診断名検索フォームを開く
        Dim frmSearchByomei As New frmByomeiMasterSearch
        frmSearchByomei.ShowInTaskbar = False
        frmSearchByomei.ShowDialog(Me)
        frmSearchByomei.Dispose()

    End Sub
End Class
