' Stand-in for the maker's store picker Frm店舗選択, which is not to be had: it lists the store
' master of the settings' company within a code range, each row tickable.
Namespace Frm店舗選択

    Public Class mFrm店舗選択
        Inherits clsCommDB.StubDialog

        Public Structure TENPO_SET
            Public intCd As Integer
            Public blnTSEL As Boolean
        End Structure

        Public gobjcommDB As clsCommDB.clsCommDB
        Public mint店舗選択 As Integer
        Public mstr名称 As String
        Public mintTenpo_S As Integer
        Public mintTenpo_E As Integer
        Public mblnOutFlag As Boolean
        Public mintTenpo_Max As Integer
        Public mudtTENPO_SET() As TENPO_SET
        Private mConn As NpgsqlConnection

        Private ReadOnly mclbList As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
        Private ReadOnly mintCd As New List(Of Integer)

        Public Sub New()
            Size = New Size(360, 420)
            Controls.Add(mclbList)
            mclbList.BringToFront()
        End Sub

        Public Sub SetCommConnection(ByVal conn As NpgsqlConnection)
            mConn = conn
        End Sub

        ''' <summary>OK sets mblnOutFlag, mintTenpo_Max and mudtTENPO_SET in list order.</summary>
        Public Shadows Function ShowDialog() As DialogResult
            Text = mstr名称
            mclbList.Items.Clear()
            mintCd.Clear()
            Using rd = clsCommDB.StubSql.Cmd(mConn, "SELECT cd, name FROM m_tenpo WHERE kaisya = @p0 AND cd BETWEEN @p1 AND @p2 ORDER BY cd",
                                             CInt(gobjcommDB.Xml初期設定.Xml会社), mintTenpo_S, mintTenpo_E).ExecuteReader()
                While rd.Read()
                    mintCd.Add(rd.GetInt32(0))
                    mclbList.Items.Add(rd.GetInt32(0).ToString("00000") & "  " & rd.GetString(1))
                End While
            End Using
            Dim result As DialogResult = ShowModal()
            mblnOutFlag = result = DialogResult.OK
            If mblnOutFlag Then
                mintTenpo_Max = mintCd.Count
                ReDim mudtTENPO_SET(Math.Max(mintCd.Count - 1, 0))
                For i As Integer = 0 To mintCd.Count - 1
                    mudtTENPO_SET(i).intCd = mintCd(i)
                    mudtTENPO_SET(i).blnTSEL = mclbList.GetItemChecked(i)
                Next
            End If
            Return result
        End Function
    End Class

End Namespace
