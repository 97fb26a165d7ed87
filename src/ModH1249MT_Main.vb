''' <summary>
''' Start module of H1249MT: the globals the form reads and Sub Main, which creates the shared
''' objects and runs the maintenance form.
''' </summary>
Public Module ModH1249MT_Main

    ''' <summary>
    ''' These shared objects start as Nothing and are created only in Main, so any code that runs
    ''' before Main sees them as Nothing.
    ''' </summary>
    Public gobjCommDB As clsCommDB.clsCommDB
    Public gobjTanto As clsTanto.clsTanto
    Public gobjTenpo As clsTenpo.clsTenpo
    Public gobjSyuzei As clsSyuzei.clsSyuzei
    Public gFrmMs_Get As FrmMs_Get.FrmMs_Get
    Public gFrm店舗選択 As Frm店舗選択.mFrm店舗選択
    Public gobjPassWord As FrmPassWord.FrmPassWord

    Public gstrVER As String
    Public gstrAPL_PATH As String
    ''' <summary>
    ''' gstrPGMID is the only one of these globals with an initial value. The others hold their type
    ''' defaults (0, False or Nothing) until something assigns them.
    ''' </summary>
    Public gstrPGMID As String = "H1249MT"
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer

    '初期設定ファイルの値
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintInt複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    ''' <summary>
    ''' gintIniメンテMode is the mode index 0 to 2 and gblnIni実行chk is the F12 confirmation switch; the
    ''' settings dialog reads both and rewrites them.
    ''' </summary>
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer

    ''' <summary>
    ''' Main only constructs the shared objects, in this order, before the first form exists. It
    ''' reads no settings and opens no connection itself.
    ''' </summary>
    Public Sub Main()
        gobjCommDB = New clsCommDB.clsCommDB
        gobjTanto = New clsTanto.clsTanto
        gobjTenpo = New clsTenpo.clsTenpo
        gobjSyuzei = New clsSyuzei.clsSyuzei
        gFrmMs_Get = New FrmMs_Get.FrmMs_Get
        gFrm店舗選択 = New Frm店舗選択.mFrm店舗選択
        gobjPassWord = New FrmPassWord.FrmPassWord
        ' Application.Run shows the maintenance form and blocks until that form closes, which ends
        ' Main and the program.
        Application.Run(New mFrmH1249MT)
    End Sub

End Module
