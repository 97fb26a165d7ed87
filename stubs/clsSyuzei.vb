' Stand-in for the maker's class clsSyuzei, which is not to be had: the liquor-tax report record
' of a store code in the table t_syuzei, stored with the terminal and program id that wrote it.
Namespace clsSyuzei

    Public Class clsSyuzei
        Public Structure SYUZEI
            Public mstrZEIMU As String
            Public mstrHZIP As String
            Public mstrHADDR As String
            Public mstrHNAME As String
            Public mstrHTEL As String
            Public mstrUNAME As String
            Public mstrUTEL As String
            Public mstrTTENPO As String
            Public mintGKUBN As Integer
            Public mstrFURIGANA As String
        End Structure

        ''' <summary>The data columns in the order of the flags 3 to 12 of mbln有効.</summary>
        Private Shared ReadOnly mstrColumns() As String = {"zeimu", "hzip", "haddr", "hname", "htel", "uname", "utel", "ttenpo", "gkubn", "furigana"}
        Private Const WHERE_KEY As String = " WHERE kaisya = @p0 AND cd = @p1"

        Public mintKAISYA As Integer
        Public mintCD As Integer
        Public mintTNMTNO As Integer
        Public mstrPGMID As String
        Public mbln有効(20) As Boolean
        Public mudtSYUZEI(0) As SYUZEI
        Public mobjcommDB As clsCommDB.clsCommDB
        Private mConn As NpgsqlConnection

        Public Sub SetCommConnection(ByVal conn As NpgsqlConnection)
            mConn = conn
        End Sub

        Public Sub subSYUZEI_Clear_All()
            ReDim mudtSYUZEI(0)
            ReDim mbln有効(20)
        End Sub

        Private Function Values() As Object()
            With mudtSYUZEI(0)
                Return New Object() {.mstrZEIMU, .mstrHZIP, .mstrHADDR, .mstrHNAME, .mstrHTEL, .mstrUNAME, .mstrUTEL, .mstrTTENPO, .mintGKUBN, .mstrFURIGANA}
            End With
        End Function

        Private Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Boolean
            Try
                Return clsCommDB.StubSql.Cmd(mConn, sql, values).ExecuteNonQuery() = 1
            Catch ex As NpgsqlException
                Return False
            End Try
        End Function

        ''' <summary>True where the row of the key exists.</summary>
        Public Function FncSYUZEI_Check() As Boolean
            Return clsCommDB.StubSql.Cmd(mConn, "SELECT 1 FROM t_syuzei" & WHERE_KEY, mintKAISYA, mintCD).ExecuteScalar() IsNot Nothing
        End Function

        ''' <summary>Loads the row of the key into mudtSYUZEI(0).</summary>
        Public Function FncSYUZEI_Get() As Boolean
            Using rd = clsCommDB.StubSql.Cmd(mConn, "SELECT " & String.Join(", ", mstrColumns) & " FROM t_syuzei" & WHERE_KEY, mintKAISYA, mintCD).ExecuteReader()
                If Not rd.Read() Then Return False
                With mudtSYUZEI(0)
                    .mstrZEIMU = rd.GetString(0)
                    .mstrHZIP = rd.GetString(1)
                    .mstrHADDR = rd.GetString(2)
                    .mstrHNAME = rd.GetString(3)
                    .mstrHTEL = rd.GetString(4)
                    .mstrUNAME = rd.GetString(5)
                    .mstrUTEL = rd.GetString(6)
                    .mstrTTENPO = rd.GetString(7)
                    .mintGKUBN = rd.GetInt32(8)
                    .mstrFURIGANA = rd.GetString(9)
                End With
                Return True
            End Using
        End Function

        Public Function fncSYUZEI_新規() As Boolean
            Dim params As New List(Of Object) From {mintKAISYA, mintCD, mintTNMTNO, mstrPGMID}
            params.AddRange(Values())
            Dim names As New List(Of String)
            For i As Integer = 4 To params.Count - 1
                names.Add("@p" & i)
            Next
            Return Execute("INSERT INTO t_syuzei (kaisya, cd, tnmtno, pgmid, " & String.Join(", ", mstrColumns) &
                           ") VALUES (@p0, @p1, @p2, @p3, " & String.Join(", ", names) & ")", params.ToArray())
        End Function

        ''' <summary>Updates the columns whose flag (3 to 12) is set, with terminal and program id.</summary>
        Public Function fncSYUZEI_変更() As Boolean
            Dim params As New List(Of Object) From {mintKAISYA, mintCD, mintTNMTNO, mstrPGMID}
            Dim sets As String = "tnmtno = @p2, pgmid = @p3"
            Dim vals() As Object = Values()
            For i As Integer = 0 To mstrColumns.Length - 1
                If mbln有効(i + 3) Then
                    sets &= ", " & mstrColumns(i) & " = @p" & params.Count
                    params.Add(vals(i))
                End If
            Next
            Return Execute("UPDATE t_syuzei SET " & sets & WHERE_KEY, params.ToArray())
        End Function

        Public Function fncSYUZEI_削除() As Boolean
            Return Execute("DELETE FROM t_syuzei" & WHERE_KEY, mintKAISYA, mintCD)
        End Function
    End Class

End Namespace
