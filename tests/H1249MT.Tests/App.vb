Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as Sub Main runs it, on a thread of its own, and drives its form from the
''' test: keys go in as key messages to the focused control, and each dialog that opens is
''' recorded and answered.
''' </summary>
Public NotInheritable Class App
    Implements IDisposable

    Public Const ConnString As String = "Host=127.0.0.1;Port=55432;Database=h1249mt;Username=postgres"
    ''' <summary>The program reads its settings beside the running executable, here the test host.</summary>
    Private Shared ReadOnly IniFile As String = IO.Path.Combine(Application.StartupPath, "INI", "初期設定.xml")
    Private Shared ReadOnly IniText As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI", "初期設定.xml"))
    Private Shared ReadOnly mWndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)

    Public ReadOnly Form As mFrmH1249MT
    ''' <summary>Each dialog seen: its title and, for a message box, its text.</summary>
    Public ReadOnly Dialogs As New List(Of String)
    ''' <summary>Answers a dialog; by default Yes.</summary>
    Public Answer As Func(Of Form, DialogResult) = Function(f) DialogResult.Yes
    Private ReadOnly mThread As Thread

    Public Sub New(Optional ByVal ini As Func(Of String, String) = Nothing, Optional ByVal answer As Func(Of Form, DialogResult) = Nothing)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IniFile))
        IO.File.WriteAllText(IniFile, If(ini Is Nothing, IniText, ini(IniText)))
        If answer IsNot Nothing Then Me.Answer = answer
        mThread = New Thread(AddressOf ModH1249MT_Main.Main)
        mThread.SetApartmentState(ApartmentState.STA)
        mThread.Start()
        Form = CType(WaitFor(Function() Application.OpenForms.OfType(Of mFrmH1249MT).FirstOrDefault()), mFrmH1249MT)
        ' Shown ends once the header holds a known operator and no dialog is open.
        WaitFor(Function() If(Not Form.Visible OrElse HandleDialogs() OrElse Header(9) = "" OrElse Header(9) = "担当者未登録", Nothing, Form))
        Ui(Sub() Application.DoEvents())
    End Sub

    Private Function WaitFor(ByVal probe As Func(Of Object)) As Object
        Dim until As Date = Now.AddSeconds(30)
        Do
            Dim found As Object = probe()
            If found IsNot Nothing Then Return found
            If Now > until Then Throw New TimeoutException(String.Join("|", Dialogs) & " header " & Header(8) & Header(9))
            Thread.Sleep(50)
        Loop
    End Function

    ''' <summary>Records and answers an open dialog; True where there was one.</summary>
    Private Function HandleDialogs() As Boolean
        Dim dialog As Form = Nothing
        Try
            dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot Form AndAlso f.Visible AndAlso f.Modal)
        Catch ex As InvalidOperationException
            Return True
        End Try
        If dialog Is Nothing Then Return False
        Thread.Sleep(100)
        dialog.Invoke(Sub()
                          Dialogs.Add(Describe(dialog))
                          Dim result As DialogResult = Answer(dialog)
                          If dialog.Visible Then dialog.DialogResult = result
                      End Sub)
        Thread.Sleep(100)
        Return True
    End Function

    ''' <summary>A dialog's title and, for a message box, its text.</summary>
    Public Shared Function Describe(ByVal dialog As Form) As String
        Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return dialog.Text & If(text Is Nothing, "", ":" & CStr(text.GetValue(dialog)))
    End Function

    ''' <summary>Runs the action on the form's thread, answering the dialogs it opens.</summary>
    Public Sub Ui(ByVal action As Action)
        Dim ar As IAsyncResult = Form.BeginInvoke(action)
        While Not ar.AsyncWaitHandle.WaitOne(50)
            HandleDialogs()
        End While
        Form.EndInvoke(ar)
    End Sub

    ''' <summary>Characters typed into the focused control.</summary>
    Public Sub Type(ByVal text As String)
        For Each ch As Char In text
            Send(&H102, AscW(ch))
        Next
    End Sub

    ''' <summary>Each key pressed and released on the focused control.</summary>
    Public Sub Press(ByVal ParamArray keys() As Keys)
        For Each k As Keys In keys
            Send(&H100, k)
            Send(&H101, k)
        Next
    End Sub

    ''' <summary>A key message (down &amp;H100, up &amp;H101, char &amp;H102) to the focused control,
    ''' on the message loop's path: pre-processing (dialog keys), then the control's WndProc.</summary>
    Public Sub Send(ByVal msg As Integer, ByVal wParam As Integer)
        If Form.IsDisposed Then Return
        Ui(Sub()
               Dim c As Control = Form
               While TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
                   c = CType(c, ContainerControl).ActiveControl
               End While
               Dim m As Message = Message.Create(c.Handle, msg, New IntPtr(wParam), IntPtr.Zero)
               If Not c.PreProcessMessage(m) Then mWndProc.Invoke(c, New Object() {m})
           End Sub)
    End Sub

    Public Function Ctl(Of T As Control)(ByVal name As String) As T
        Return CType(Form.Controls(name), T)
    End Function

    Public Function Text(ByVal name As String) As String
        Return Form.Controls(name).Text
    End Function

    Public Sub Focus(ByVal name As String)
        Ui(Sub() Form.Controls(name).Focus())
    End Sub

    Public Function Header(ByVal i As Integer) As String
        Return Ctl(Of cntHaedPanel.cntHeadPanel)("CntHP").mcntHP_NAME(i)
    End Function

    ''' <summary>An answer that picks the rows of these codes in a list dialog (OK) and says Yes
    ''' to any message box.</summary>
    Public Shared Function Choose(ByVal ParamArray codes() As Integer) As Func(Of Form, DialogResult)
        Return Function(f)
                   For Each lv As ListView In f.Controls.OfType(Of ListView)()
                       lv.SelectedItems.Clear()
                       lv.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Text) = codes(0)).Selected = True
                   Next
                   For Each clb As CheckedListBox In f.Controls.OfType(Of CheckedListBox)()
                       For i As Integer = 0 To clb.Items.Count - 1
                           clb.SetItemChecked(i, codes.Contains(CInt(Left(CStr(clb.Items(i)), 5))))
                       Next
                   Next
                   Return If(TypeOf f Is clsCommDB.StubDialog, DialogResult.OK, DialogResult.Yes)
               End Function
    End Function

    Public Shared Function Sql(ByVal command As String, ByVal ParamArray values() As Object) As Object
        Using conn As New Npgsql.NpgsqlConnection(ConnString)
            conn.Open()
            Using cmd As New Npgsql.NpgsqlCommand(command, conn)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, values(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Shared Function IniNow() As String
        Return IO.File.ReadAllText(IniFile)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then Ui(Sub() Form.Close())
        mThread.Join(10000)
    End Sub
End Class
