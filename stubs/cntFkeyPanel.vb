' Stand-in for the maker's function-key bar cntFkeyPanel, which is not to be had: twelve buttons
' showing keys 1-12 (page 1) or 13-24 (page 2, the Shift page), and a message line.
Namespace cntFkeyPanel

    Public Class cntFkeyPanel
        Inherits UserControl

        ''' <summary>Raised with the key number when an enabled key is pressed or clicked.</summary>
        Public Event cntFkey_Down(ByVal e As Integer)
        ''' <summary>Raised True on a button's mouse-down and False on its mouse-up.</summary>
        Public Event cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer)

        ''' <summary>Enabled keys; a property, as the form also assigns the whole array.</summary>
        Public Property mcntFPintF_FUNC As Boolean() = New Boolean(24) {}
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPstrMsg As String = ""

        Private ReadOnly mbtnKey(12) As Button
        Private ReadOnly mlblMsg As New Label
        Private mintPage As Integer = 1

        Public Sub New()
            For i As Integer = 1 To 12
                Dim btn As New Button With {.Tag = i, .TabStop = False, .Size = New Size(82, 56),
                                            .Location = New Point(4 + (i - 1) * 84 + ((i - 1) \ 4) * 4, 4)}
                AddHandler btn.Click, Sub(s, e) cntFkey_Down_Chk(CInt(CType(s, Button).Tag))
                AddHandler btn.MouseDown, Sub(s, e) RaiseEvent cntFkey_Mouse(True, KeyOf(CInt(CType(s, Button).Tag)))
                AddHandler btn.MouseUp, Sub(s, e) RaiseEvent cntFkey_Mouse(False, KeyOf(CInt(CType(s, Button).Tag)))
                mbtnKey(i) = btn
                Controls.Add(btn)
            Next
            mlblMsg.SetBounds(4, 64, 1000, 28)
            mlblMsg.Font = New Font(mlblMsg.Font.FontFamily, 14)
            Controls.Add(mlblMsg)
        End Sub

        ''' <summary>While the Shift page is shown, key n of 1 to 12 stands for n + 12.</summary>
        Private Function KeyOf(ByVal n As Integer) As Integer
            If mintPage = 2 AndAlso n <= 12 Then Return n + 12
            Return n
        End Function

        Public Sub mcntFP_Init()
            mcntFPintF_FUNC = New Boolean(24) {}
            ReDim mcntFPstrL_NAME(24), mcntFPstrB_NAME(24), mcntFPcolBColor(24), mcntFPcolFColor(24)
            mcntFPstrMsg = ""
            cntsubFP_Disp(1)
        End Sub

        ''' <summary>1: keys 1-12, 2: keys 13-24, 5: the message mcntFPstrMsg.</summary>
        Public Sub cntsubFP_Disp(ByVal n As Integer)
            If n = 5 Then
                mlblMsg.Text = mcntFPstrMsg
                Return
            End If
            mintPage = n
            For i As Integer = 1 To 12
                Dim k As Integer = KeyOf(i)
                mbtnKey(i).Text = mcntFPstrL_NAME(k) & vbCrLf & mcntFPstrB_NAME(k)
                mbtnKey(i).Enabled = mcntFPintF_FUNC(k)
                mbtnKey(i).BackColor = If(mcntFPcolBColor(k).IsEmpty, SystemColors.Control, mcntFPcolBColor(k))
                mbtnKey(i).ForeColor = If(mcntFPcolFColor(k).IsEmpty, SystemColors.ControlText, mcntFPcolFColor(k))
            Next
        End Sub

        Public Sub cntsubFP_Focus(ByVal n As Integer)
            mbtnKey((n - 1) Mod 12 + 1).Focus()
        End Sub

        ''' <summary>Raises cntFkey_Down where the key is enabled.</summary>
        Public Sub cntFkey_Down_Chk(ByVal n As Integer)
            n = KeyOf(n)
            If n >= 0 AndAlso n <= 24 AndAlso mcntFPintF_FUNC(n) Then RaiseEvent cntFkey_Down(n)
        End Sub
    End Class

End Namespace
