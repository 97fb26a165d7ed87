' Stand-in for the maker's store master class clsTenpo, which is not to be had: it reads the
' store master table m_tenpo.
Namespace clsTenpo

    Public Class clsTenpo
        Public mintKAISYA As Integer
        Public mintCD As Integer
        Public mstrTENPO_Name As String
        Public mobjcommDB As clsCommDB.clsCommDB
        Private mConn As NpgsqlConnection

        Public Sub SetCommConnection(ByVal conn As NpgsqlConnection)
            mConn = conn
        End Sub

        ''' <summary>True and the name filled where the master holds the code.</summary>
        Public Function fncTENPO_Check() As Boolean
            Dim name As Object = clsCommDB.StubSql.Cmd(mConn, "SELECT name FROM m_tenpo WHERE kaisya = @p0 AND cd = @p1", mintKAISYA, mintCD).ExecuteScalar()
            If name Is Nothing Then Return False
            mstrTENPO_Name = CStr(name)
            Return True
        End Function
    End Class

End Namespace
