' Stand-in for the maker's common library clsCommDB, which is not to be had: the settings file,
' the database connection (PostgreSQL through Npgsql in place of the company's server), the
' database date, and the mode colours and titles the forms share.
Imports System.IO
Imports System.Xml.Serialization

Namespace clsCommDB

    ''' <summary>The settings file (INI\初期設定.xml), one String field a setting.</summary>
    <Serializable()>
    Public Class XmlIniData
        Public Xml会社 As String
        Public Xml店舗 As String
        Public Xml名称 As String
        Public Xml端末 As String
        Public Xml端末名称 As String
        Public Xml担当者 As String
        Public Xml複数起動 As String
        Public Xmlオラクル As String
        Public XmlCSV_READ_PATH As String
        Public XmlCSV_READ_PATHLast As String
        Public XmlCSV_READ_Last As String
        Public XmlCSV_WRITE_PATH As String
        Public XmlCSV_WRITE_PATHLast As String
        Public XmlCSV_WRITE_Last As String
        Public XmlEXCEL_PATH As String
        Public XmlPDF_PATH As String
        Public XmlLOG_PATH As String
        Public XmlLOG As String
        Public Xml端末Level As String
        Public Xml担当Level As String
        Public XmlメンテMode As String
        Public Xml実行チェック As String
        Public XmlSuperPassWord As String
        Public XmlPrintNo As String
        Public Xml検索 As String
    End Class

    Public Class clsCommDB
        Public mstrPATH As String
        Public Xml初期設定 As New XmlIniData
        Public CommConnection As NpgsqlConnection
        Public mintSYSDATE As Integer
        Public mintSYSDATE_Time As Integer
        Public mbln起動終了No_Log As Boolean

        Private ReadOnly mSerializer As New XmlSerializer(GetType(XmlIniData))

        Private ReadOnly Property IniFile As String
            Get
                Return mstrPATH & "\INI\初期設定.xml"
            End Get
        End Property

        ''' <summary>Reads the settings file into Xml初期設定; False where it can't.</summary>
        Public Function pfc共通開始(ByVal obj As Object) As Boolean
            Try
                Using sr As New StreamReader(IniFile)
                    Xml初期設定 = CType(mSerializer.Deserialize(sr), XmlIniData)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Opens CommConnection from the オラクル setting; False where it can't.</summary>
        Public Function pfcDBOpen() As Boolean
            Try
                CommConnection = New NpgsqlConnection(Xml初期設定.Xmlオラクル)
                CommConnection.Open()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>The database's date (yyyymmdd) and time (hhmmss).</summary>
        Public Sub pfcGetSysdate()
            Using rd = StubSql.Cmd(CommConnection, "SELECT to_char(now(), 'YYYYMMDD'), to_char(now(), 'HH24MISS')").ExecuteReader()
                rd.Read()
                mintSYSDATE = CInt(rd.GetString(0))
                mintSYSDATE_Time = CInt(rd.GetString(1))
            End Using
        End Sub

        ''' <summary>Writes Xml初期設定 back to the settings file and closes the connection.</summary>
        Public Sub psb共通終了()
            Using sw As New StreamWriter(IniFile)
                mSerializer.Serialize(sw, Xml初期設定)
            End Using
            If CommConnection IsNot Nothing Then CommConnection.Close()
        End Sub
    End Class

    ''' <summary>Mode colours (back and fore) and titles shared by the maintenance forms.</summary>
    Public Module CommExtensions
        Public gcolBフリー As Color = Color.Gainsboro
        Public gcolFフリー As Color = Color.Black
        Public gcolB新規 As Color = Color.LightCyan
        Public gcolF新規 As Color = Color.Blue
        Public gcolB変更 As Color = Color.LightYellow
        Public gcolF変更 As Color = Color.DarkGreen
        Public gcolB削除 As Color = Color.MistyRose
        Public gcolF削除 As Color = Color.Red
        Public gcolB印字 As Color = Color.Lavender
        Public gcolF印字 As Color = Color.Purple
        Public gstrフリー処理 As String = "フリー処理"
        Public gstr新規処理 As String = "新規処理"
        Public gstr変更処理 As String = "変更処理"
        Public gstr削除処理 As String = "削除処理"
        Public gstr印字処理 As String = "印字処理"
    End Module

    ''' <summary>Commands with their values as parameters @p0, @p1, … in order.</summary>
    Friend Module StubSql
        Friend Function Cmd(ByVal conn As NpgsqlConnection, ByVal sql As String, ByVal ParamArray values() As Object) As NpgsqlCommand
            Dim c As New NpgsqlCommand(sql, conn)
            For i As Integer = 0 To values.Length - 1
                c.Parameters.AddWithValue("p" & i, If(values(i), ""))
            Next
            Return c
        End Function
    End Module

End Namespace
