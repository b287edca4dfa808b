' Stand-in for the maker's input controls (WakoTextBoxEx, WakoCombBoxEx, WakoDateTimePicker,
' wakoTextBoxKana), which no registry serves. Only the members that the forms use are here.

Namespace WakoTextBoxEx
    ''' <summary>A TextBox whose back colour is OnBackColor while it has the focus, OutBackColor after.</summary>
    Public Class WakoTextBoxEx
        Inherits TextBox

        Public Property OnBackColor As Color = Color.LemonChiffon
        Public Property OutBackColor As Color = Color.White

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace

Namespace WakoCombBoxEx
    ''' <summary>A ComboBox whose back colour is OnBackColor while it has the focus, OutBackColor after.</summary>
    Public Class WakoComboBoxEx
        Inherits ComboBox

        Public Property OnBackColor As Color = Color.LemonChiffon
        Public Property OutBackColor As Color = Color.White

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace

Namespace wakoTextBoxKana.WakoTextBoxKana
    ''' <summary>
    ''' The real control fills FuriganaControl from the IME's reading. With no IME here, the kana
    ''' typed into this box are written, as katakana, into FuriganaControl.
    ''' </summary>
    Public Class WakoTextBoxKana
        Inherits WakoTextBoxEx.WakoTextBoxEx

        Public Property FuriganaControl As Control

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim c As Char = e.KeyChar
            If FuriganaControl Is Nothing OrElse e.Handled Then Return
            If c >= ChrW(&H3041) AndAlso c <= ChrW(&H3096) Then c = ChrW(AscW(c) + &H60)
            If (c >= ChrW(&H30A1) AndAlso c <= ChrW(&H30FC)) OrElse c = " "c OrElse c = "　"c Then
                FuriganaControl.Text &= c
            End If
        End Sub
    End Class
End Namespace

Namespace WakoDateTimePicker
    ''' <summary>
    ''' A DateTimePicker whose Value may be empty: Nothing (or DBNull) clears it and the box shows
    ''' blank; opening its calendar or picking a date fills it again, and the Delete key clears it.
    ''' </summary>
    Public Class WakoDateTimePicker
        Inherits DateTimePicker

        Private blnEmpty As Boolean
        Private blnSetting As Boolean
        Private fmtShown As DateTimePickerFormat = DateTimePickerFormat.Long

        Public Shadows Property Format As DateTimePickerFormat
            Get
                Return fmtShown
            End Get
            Set(ByVal value As DateTimePickerFormat)
                fmtShown = value
                If Not blnEmpty Then MyBase.Format = value
            End Set
        End Property

        Public Shadows Property Value As Object
            Get
                If blnEmpty Then Return Nothing
                Return MyBase.Value
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    blnEmpty = True
                    MyBase.CustomFormat = " "
                    MyBase.Format = DateTimePickerFormat.Custom
                Else
                    blnSetting = True
                    MyBase.Value = CDate(value)
                    blnSetting = False
                    Fill()
                End If
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                If blnEmpty Then Return ""
                Return MyBase.Value.ToString("d")
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property

        ' Mono raises DropDown without OnDropDown, and never CloseUp.
        Private Sub Fill() Handles MyBase.DropDown
            blnEmpty = False
            MyBase.Format = fmtShown
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            If Not blnSetting Then Fill()
            MyBase.OnValueChanged(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Delete Then Value = Nothing
            MyBase.OnKeyDown(e)
        End Sub
    End Class
End Namespace
