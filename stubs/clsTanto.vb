' Stand-in for the maker's operator master class clsTanto, which is not to be had: it reads the
' operator master table m_tanto.
Namespace clsTanto

    Public Class clsTanto
        Public mintKAISYA As Integer
        Public mlngCD As Long
        Public mstrTANTO_Name As String
        Public mintLevel As Integer
        Public mintPassWord As Integer
        Public mobjcommDB As clsCommDB.clsCommDB
        Private mConn As NpgsqlConnection

        Public Sub SetCommConnection(ByVal conn As NpgsqlConnection)
            mConn = conn
        End Sub

        ''' <summary>True and name, level and password filled where the master holds the code.</summary>
        Public Function fncTANTO_Check() As Boolean
            Using rd = clsCommDB.StubSql.Cmd(mConn, "SELECT name, level, password FROM m_tanto WHERE kaisya = @p0 AND cd = @p1", mintKAISYA, mlngCD).ExecuteReader()
                If Not rd.Read() Then Return False
                mstrTANTO_Name = rd.GetString(0)
                mintLevel = rd.GetInt32(1)
                mintPassWord = rd.GetInt32(2)
                Return True
            End Using
        End Function
    End Class

End Namespace
