' Stand-in for the maker's input box NnsTextBox, which is not to be had. It does what the forms
' set: digits only in numeric mode, a range check on leaving, a Shift_JIS byte cap, Enter to the
' next control, select-all on entry, and the reading event NnsFurigana.
Namespace NnsTextBox

    Public Class NnsTextBox
        Inherits TextBox

        Public Enum CHAR_MODE
            全て
        End Enum

        Public Enum USE_MODE
            [Nothing]
            数値
        End Enum

        ''' <summary>The reading of what is typed.</summary>
        Public Event NnsFurigana(ByVal strFurigana As String)

        Private Shared ReadOnly mErrBoxes As New List(Of NnsTextBox)
        Private Shared ReadOnly mShift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        Public Property NnsCharMode As CHAR_MODE
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String = ""
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String
        Public Property NnsMaxByte As Integer
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMode As USE_MODE
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        ''' <summary>True while this box holds a value outside NnsMinValue to NnsMaxValue.</summary>
        Public Property NnsErrValue As Boolean
            Get
                Return mErrBoxes.Contains(Me)
            End Get
            Set(ByVal value As Boolean)
                mErrBoxes.Remove(Me)
                If value Then mErrBoxes.Add(Me)
            End Set
        End Property

        ''' <summary>True while any box is in error.</summary>
        Public Shared ReadOnly Property NnsErrValueSh As Boolean
            Get
                Return mErrBoxes.Count > 0
            End Get
        End Property

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled Then Return
            If Char.IsControl(e.KeyChar) Then Return
            Dim strNew As String = Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar)
            If (NnsMode = USE_MODE.数値 AndAlso Not Char.IsDigit(e.KeyChar)) OrElse
               (NnsMaxByte > 0 AndAlso mShift_JIS.GetByteCount(strNew) > NnsMaxByte) Then
                e.Handled = True
                Return
            End If
            ' The reading comes from the Japanese IME, which is not here: as its stand-in each
            ' typed character is raised as its own reading.
            RaiseEvent NnsFurigana(e.KeyChar)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Enter AndAlso NnsNextFocus Then
                e.SuppressKeyPress = True
                FindForm().SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If NnsSelAll Then SelectAll()
        End Sub

        ''' <summary>The check runs before the LostFocus handlers, which read NnsErrValue.</summary>
        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            If NnsExitCheck Then
                If Text = "" Then
                    Text = NnsDefault
                    NnsErrValue = False
                ElseIf NnsMode = USE_MODE.数値 Then
                    Dim value As Decimal
                    NnsErrValue = Not Decimal.TryParse(Text, value) OrElse value < NnsMinValue OrElse value > NnsMaxValue
                    If NnsErrValue AndAlso NnsMsg <> "" Then MsgBox(NnsMsg)
                End If
            End If
            MyBase.OnLostFocus(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            NnsErrValue = False
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
