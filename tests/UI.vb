Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test's UI work on one thread (the program's default form instances live per thread)
''' and answers the modal dialogs and message boxes the program opens, so that no test hangs.
''' </summary>
Public Module UI

    Private ctlUi As Control
    Private ReadOnly expected As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly seen As New Dictionary(Of Form, Integer)
    ''' <summary>Text of every message box shown, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Types of the dialogs that no test expected; each was closed.</summary>
    Public ReadOnly Unexpected As New List(Of String)
    ''' <summary>The answer to a Yes/No message box.</summary>
    Public Answer As DialogResult = DialogResult.Yes
    Private handlerError As Exception

    Sub New()
        Dim ready As New ManualResetEvent(False)
        Dim ctl As Control = Nothing
        Dim t As New Thread(Sub()
                                ctl = New Control()
                                ctl.CreateControl()
                                Dim tmr As New Windows.Forms.Timer With {.Interval = 100}
                                AddHandler tmr.Tick, AddressOf Answer_Dialogs
                                tmr.Start()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        ctlUi = ctl
    End Sub

    ''' <summary>Runs action on the UI thread and waits for it; its exception is rethrown here.</summary>
    Public Sub Run(ByVal action As Action)
        Dim err As Exception = Nothing
        ctlUi.Invoke(New MethodInvoker(Sub()
                                           Try
                                               action()
                                           Catch ex As Exception
                                               err = ex
                                               ' A failed step leaves no dialog behind for the next test.
                                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                   If f.Modal Then f.Close()
                                               Next
                                           End Try
                                       End Sub))
        If err Is Nothing Then err = handlerError
        handlerError = Nothing
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>The next dialog of type T that opens gets handle(dialog).</summary>
    Public Sub Expect(Of T As Form)(ByVal handle As Action(Of T))
        SyncLock expected
            expected.Add(New KeyValuePair(Of String, Action(Of Form))(GetType(T).Name, Sub(f) handle(DirectCast(f, T))))
        End SyncLock
    End Sub

    ''' <summary>Expectations no dialog has met yet.</summary>
    Public Function Pending() As Integer
        SyncLock expected
            Return expected.Count
        End SyncLock
    End Function

    Private Sub Answer_Dialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' A Load that calls DoEvents lets ticks in before it ends: count a dialog only once it is shown.
            If Not f.Visible OrElse f.Modal = False OrElse Not CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)) Then Continue For
            ' A dialog is answered on the third tick it is seen, once its Load has filled it.
            Dim intTicks As Integer = 0
            seen.TryGetValue(f, intTicks)
            seen(f) = intTicks + 1
            If intTicks <> 2 Then Continue For
            Dim strName As String = f.GetType().Name
            If strName = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim buttons As MessageBoxButtons = f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                f.DialogResult = If(buttons = MessageBoxButtons.YesNo, Answer, DialogResult.OK)
                Continue For
            End If
            Dim handle As Action(Of Form) = Nothing
            SyncLock expected
                Dim i As Integer = expected.FindIndex(Function(x) x.Key = strName)
                If i >= 0 Then handle = expected(i).Value : expected.RemoveAt(i)
            End SyncLock
            If handle Is Nothing Then
                Unexpected.Add(strName)
                f.Close()
            Else
                ctlUi.BeginInvoke(New MethodInvoker(Sub()
                                                        Try
                                                            handle(f)
                                                        Catch ex As Exception
                                                            handlerError = ex
                                                            f.Close()
                                                        End Try
                                                    End Sub))
            End If
        Next
    End Sub

End Module
