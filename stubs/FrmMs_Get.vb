' Stand-in for the maker's master look-up dialog FrmMs_Get, which is not to be had: it lists code
' and name of a master (14: the operator master) within up to two code ranges.
Namespace FrmMs_Get

    Public Class FrmMs_Get
        Inherits clsCommDB.StubDialog

        Public mblnInCond1_Flag As Boolean
        Public mstrInCond1_Name As String
        Public mlngInCond1_From As Long
        Public mlngInCond1_To As Long
        Public mblnInCond2_Flag As Boolean
        Public mstrInCond2_Name As String
        Public mlngInCond2_From As Long
        Public mlngInCond2_To As Long
        Public mintInMaster As Integer
        Public mintInKaisya As Integer
        Public mblnOutFlag As Boolean
        Public mlngOutCD As Long
        Public mobjCmn As clsCommDB.clsCommDB
        Private mConn As NpgsqlConnection

        Private ReadOnly mlblCond1 As New Label With {.Dock = DockStyle.Top}
        Private ReadOnly mlblCond2 As New Label With {.Dock = DockStyle.Top}
        Private ReadOnly mlvList As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True,
                                                       .MultiSelect = False, .HideSelection = False}

        Public Sub New()
            Text = "マスタ検索"
            Width = 400
            mlvList.Columns.Add("コード", 100)
            mlvList.Columns.Add("名称", 250)
            AddHandler mlvList.DoubleClick, Sub() mbtnOK.PerformClick()
            Controls.AddRange({mlvList, mlblCond2, mlblCond1})
            mlvList.BringToFront()
        End Sub

        Public Sub SetCommConnection(ByVal conn As NpgsqlConnection)
            mConn = conn
        End Sub

        ''' <summary>Lists afresh; a chosen row sets mblnOutFlag and mlngOutCD.</summary>
        Public Shadows Function ShowDialog() As DialogResult
            mlblCond1.Visible = mblnInCond1_Flag
            mlblCond1.Text = mstrInCond1_Name & " " & mlngInCond1_From & " ～ " & mlngInCond1_To
            mlblCond2.Visible = mblnInCond2_Flag
            mlblCond2.Text = mstrInCond2_Name & " " & mlngInCond2_From & " ～ " & mlngInCond2_To
            mlvList.Items.Clear()
            If mintInMaster = 14 Then
                Using rd = clsCommDB.StubSql.Cmd(mConn, "SELECT cd, name FROM m_tanto WHERE kaisya = @p0 AND cd BETWEEN @p1 AND @p2 AND cd BETWEEN @p3 AND @p4 ORDER BY cd",
                                                 mintInKaisya, If(mblnInCond1_Flag, mlngInCond1_From, Long.MinValue), If(mblnInCond1_Flag, mlngInCond1_To, Long.MaxValue),
                                                 If(mblnInCond2_Flag, mlngInCond2_From, Long.MinValue), If(mblnInCond2_Flag, mlngInCond2_To, Long.MaxValue)).ExecuteReader()
                    While rd.Read()
                        mlvList.Items.Add(New ListViewItem({rd.GetInt64(0).ToString(), rd.GetString(1)}) With {.Tag = rd.GetInt64(0)})
                    End While
                End Using
            End If
            If mlvList.Items.Count > 0 Then mlvList.Items(0).Selected = True
            Dim result As DialogResult = ShowModal()
            mblnOutFlag = result = DialogResult.OK AndAlso mlvList.SelectedItems.Count > 0
            If mblnOutFlag Then mlngOutCD = CLng(mlvList.SelectedItems(0).Tag)
            Return result
        End Function
    End Class

End Namespace
