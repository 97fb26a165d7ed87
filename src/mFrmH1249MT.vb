' Maintains one liquor-tax report record per store code: the operator types a store code, the
' record is looked up, the screen switches to new, change or delete mode, and F12 writes the
' result. Load must run first: it starts the common layer, opens the database, hands the shared
' connection and gobjCommDB to the helper objects, and copies settings into global variables.
' Shown then draws the header and footer and keeps asking for an operator until a registered one
' is set. Throughout, mint処理区分 selects the mode, mintTenpo holds the store being edited, Fkey
' holds the footer key states, and the flags mblnChk_Cancel and mblnERR_On pass between the focus,
' key and dialog handlers to decide whether a pending check runs.
Option Explicit On
Option Strict On

Imports H1249MT.ModH1249MT_Main
Imports clsCommDB.CommExtensions

Imports System.Xml
Imports System.Xml.Serialization

Public Class mFrmH1249MT

    ''' <summary>
    ''' Current mode, one of the constants below. sub処理区分画面設定 colours the form by it, the lookup
    ''' handlers branch on it, and sub実行処理 picks insert, update or delete from it.
    ''' </summary>
    Private mint処理区分 As Integer
    '固定
    Private Const フリー As Integer = 0
    ''' <summary>
    ''' Mode values. sub実行処理 runs 新規, 変更 and 削除.
    ''' </summary>
    Private Const 新規 As Integer = 1
    Private Const 変更 As Integer = 2
    Private Const 削除 As Integer = 3
    Private Const 出力 As Integer = 4

    Private Const 印字 As Integer = 5
    Private Const 設定 As Integer = 6

    '項目
    Public Structure 項目
        Public mstrName As String
        Public mintLevel As Integer
        Public mintTag As Integer
        Public mintLine As Integer
        Public mintPos1 As Integer
        Public mintPos2 As Integer
        Public mintPos3 As Integer
        Public mintPos4 As Integer
        Public mintIndex As Integer
        Public mintTabStop As Integer
        Public mintHome As Integer
        Public mstrNewSet As String
        Public mstrMemo1 As String
        Public mstrMemo2 As String
    End Structure
    ''' <summary>
    ''' Per-field settings indexed by a control's Tag (entries 0 to 50). Only mintHome and mstrMemo1
    ''' are read in this form; Load sets mintHome for entry 0 only.
    ''' </summary>
    Private mudt項目Data(50) As 項目
    Public mbln有効(50) As Boolean
    Private mintMax_項目 As Integer = 4
    Dim mstr画面定義_File As String = "\INI\H1249MT_酒税報告ﾒﾝﾃ.xml"
    Dim mstrXml画面定義_File As String
    ''' <summary>
    ''' Used by sub文字修正 to measure text length in Shift_JIS bytes rather than characters.
    ''' </summary>
    Dim Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    Structure XmlData
        Public Xml名称 As String
        Public Xml会社 As String
        Public Xmlメーカ As String
        Public Xml漢字 As String
        Public Xml仮名 As String
    End Structure
    Public mXml画面定義 As XmlData = New XmlData
    'Xmlタグ
    Dim serializer As XmlSerializer = New XmlSerializer(GetType(XmlData))

    Private cntTextBox(mintMax_項目) As NnsTextBox.NnsTextBox
    '共通関数
    Private Fkey(24) As Boolean
    ''' <summary>
    ''' When True, the next txtCODE LostFocus skips its store lookup and the next subTANTO_Get skips
    ''' its operator check; both handlers set it back to False.
    ''' </summary>
    Private mblnChk_Cancel As Boolean
    ''' <summary>
    ''' True while a code or operator check has failed; CntFP_cntFkey_Mouse reads it to decide
    ''' whether an F1, F3 or operator click should suppress the pending check.
    ''' </summary>
    Private mblnERR_On As Boolean
    Private mblnFButton_On As Boolean
    ''' <summary>
    ''' Control that sub処理区分画面設定 focuses after a mode change; Shown sets it to txtCODE, and
    ''' txtCODE_LostFocus replaces it with whichever control took focus.
    ''' </summary>
    Private mconCONTROL As Control = New Control
    Private mlbl処理区分 As Label = New Label
    ''' <summary>
    ''' Store code being edited: set by txtCODE_LostFocus, used as the key by sub実行処理 and the fnc処理
    ''' functions, and reset to 0 by sub画面初期化.
    ''' </summary>
    Private mintTenpo As Integer

    ''' <summary>
    ''' Footer slot numbers. Slots 1 to 12 match the F key numbers; 13 and 17 sit twelve slots after
    ''' F終了 and Fフリー, and their labels read "F1 " and "F5 ".
    ''' </summary>
    Const F終了 As Integer = 1
    Const F中止 As Integer = 3
    Const Fフリー As Integer = 5
    Const F新規 As Integer = 6
    Const F変更 As Integer = 7
    Const F削除 As Integer = 8
    Const F出力 As Integer = 9
    Const F検索 As Integer = 11
    Const F実行 As Integer = 12
    Const F担当 As Integer = 13
    Const F設定 As Integer = 17

    Public mudtItemNM(mintMax_項目) As String

    ''' <summary>
    ''' Stores the operator, operator level and last CSV write path into the shared settings before
    ''' psb共通終了 runs, because gobjCommDB is released right after it.
    ''' </summary>
    Private Sub mFrmH1249MT_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '担当者を-IniへSET
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "00000")
        '担当者レベルを-IniへSET
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        'COPY先　ディレクトリ・パスをINIファイルへSET
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast
        gobjCommDB.psb共通終了()
        ' Clase gobjCommDB
        gobjCommDB = Nothing
        ' Clase gobjTanto
        gobjTanto = Nothing
        ' Clase gobjTenpo
        gobjTenpo = Nothing
        ' Clase gobjSyuzei
        gobjSyuzei = Nothing

        ' Clase gFrmMs_Get
        gFrmMs_Get = Nothing
        ' Clase gFrm店舗選択
        gFrm店舗選択 = Nothing
    End Sub
    ''' <summary>
    ''' The steps run in a fixed order: application path, common start, database open, then
    ''' connection hand-out. Each helper's lookups use the connection it gets here, so the hand-out
    ''' has to follow pfcDBOpen.
    ''' </summary>
    Private Sub mFrmH1249MT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'バージョンを表示
        gstrVER = "Ver " & Me.ProductVersion
        'アプリケーションのパス
        gstrAPL_PATH = Application.StartupPath()
        gobjCommDB.mstrPATH = gstrAPL_PATH

        ' 共通処理開始
        If gobjCommDB.pfc共通開始(Nothing) = False Then
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            ' Later steps use the connection, so the program ends here when start-up or the
            ' connection fails, without writing the settings file.
            End
        End If
        ' DB接続
        If gobjCommDB.pfcDBOpen() = False Then
            MsgBox("データベースに接続できませんでした。強制終了いたします。")
            End
        End If
        '酒税レイアウトCLASS初期化
        gobjTanto.SetCommConnection(gobjCommDB.CommConnection)
        gobjTenpo.SetCommConnection(gobjCommDB.CommConnection)
        gobjSyuzei.SetCommConnection(gobjCommDB.CommConnection)
        gFrmMs_Get.SetCommConnection(gobjCommDB.CommConnection)
        gFrm店舗選択.SetCommConnection(gobjCommDB.CommConnection)

        gobjTanto.mobjcommDB = gobjCommDB
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjSyuzei.mobjcommDB = gobjCommDB
        gFrmMs_Get.mobjCmn = gobjCommDB
        gFrm店舗選択.gobjcommDB = gobjCommDB


        '対象開始日付をSET
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time
        '会社
        gintIni会社 = CInt(gobjCommDB.Xml初期設定.Xml会社)
        '会社
        gintIni店舗 = CInt(gobjCommDB.Xml初期設定.Xml店舗)
        '端末
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = CInt(gobjCommDB.Xml初期設定.Xml端末)
        '端末名称
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        '担当者
        glngIni担当者 = CLng(gobjCommDB.Xml初期設定.Xml担当者)
        '複数起動
        gintInt複数起動 = CInt(gobjCommDB.Xml初期設定.Xml複数起動)
        'オラクル
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        'COPY元　ディレクトリ・パス
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        'COPY元　ディレクトリ・パスをINIファイルへSET最終
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        'COPY元　ディレクトリ・パスをINIファイルへSET最終_READ
        gintIniCSV_READ_Last = CInt(gobjCommDB.Xml初期設定.XmlCSV_READ_Last)

        'COPY先　ディレクトリ・パス
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        'COPY先　ディレクトリ・パスをINIファイルへSET最終
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        'COPY先　ディレクトリ・パスをINIファイルへSET最終_READ
        gintIniCSV_WRITE_Last = CInt(gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last)

        'EXCEL_PATH
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        'PDF_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        'LOG_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        'LOG
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        '端末Level
        gintIni端末Level = CInt(gobjCommDB.Xml初期設定.Xml端末Level)
        '担当Level
        gintIni担当Level = CInt(gobjCommDB. _
                                     Xml初期設定.Xml担当Level)

        'メンテ区分
        gintIniメンテMode = CInt(gobjCommDB.Xml初期設定.XmlメンテMode)
        '実行チェック
        gblnIni実行chk = CBool(gobjCommDB.Xml初期設定.Xml実行チェック)
        'SuperPassWord
        gintIniSuperPassWord = CInt(gobjCommDB.Xml初期設定.XmlSuperPassWord)
        'PrintNO
        gintIniPrintNo = CInt(gobjCommDB.Xml初期設定.XmlPrintNo)
        '検索
        gintIni検索 = CInt(gobjCommDB.Xml初期設定.Xml検索)

        ' Tag 0 stands for the operator: subHome_Key_Down(0) opens the list form on master 14.
        ' Home on a control whose Tag is empty also lands here, since CInt(Nothing) is 0.
        mudt項目Data(0).mintHome = 14
    End Sub

    ''' <summary>
    ''' Draws the header and footer pages, sets the starting mode and clears the inputs, then runs
    ''' the operator check before focus goes to the store code.
    ''' </summary>
    Private Sub mFrmH1249MT_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.Text = " "

        CntHP.mcntHP_Init()
        CntFP.mcntFP_Init()

        '**  ヘッダー 初期
        CntHP.mcntHP_NAME(0) = "酒税報告 メンテナンス"
        CntHP.mcntHP_NAME(1) = gstrPGMID
        CntHP.mcntHP_NAME(2) = gstrVER
        CntHP.mcntHP_NAME(3) = "店舗番号:"
        CntHP.mcntHP_NAME(4) = CStr(gintIni店舗)
        CntHP.mcntHP_NAME(5) = "端末番号:"
        CntHP.mcntHP_NAME(6) = CStr(gintIni端末)
        CntHP.mcntHP_NAME(7) = "担当者:"
        CntHP.mcntHP_NAME(8) = CStr(glngIni担当者)

        CntHP.mcntHP_Disp()

        ' フッダー初期
        CntFP.mcntFPintF_FUNC(0) = True

        CntFP.mcntFPintF_FUNC(F終了) = True
        CntFP.mcntFPstrL_NAME(F終了) = "F1"
        CntFP.mcntFPstrB_NAME(F終了) = "終了"
        CntFP.mcntFPcolBColor(F終了) = Color.LightCoral
        CntFP.mcntFPcolFColor(F終了) = Color.Black

        CntFP.mcntFPintF_FUNC(F中止) = False
        CntFP.mcntFPstrL_NAME(F中止) = "F3"
        CntFP.mcntFPstrB_NAME(F中止) = "中止"
        CntFP.mcntFPcolBColor(F中止) = Color.LightPink
        CntFP.mcntFPcolFColor(F中止) = Color.Red

        ' フリー
        CntFP.mcntFPintF_FUNC(Fフリー) = True
        CntFP.mcntFPstrL_NAME(Fフリー) = "F5"
        CntFP.mcntFPstrB_NAME(Fフリー) = "フリー"
        CntFP.mcntFPcolBColor(Fフリー) = gcolBフリー
        CntFP.mcntFPcolFColor(Fフリー) = gcolFフリー
        ' 新規
        CntFP.mcntFPintF_FUNC(F新規) = True
        CntFP.mcntFPstrL_NAME(F新規) = "F6"
        CntFP.mcntFPstrB_NAME(F新規) = "新規"
        CntFP.mcntFPcolBColor(F新規) = gcolB新規
        CntFP.mcntFPcolFColor(F新規) = gcolF新規
        ' 変更
        CntFP.mcntFPintF_FUNC(F変更) = True
        CntFP.mcntFPstrL_NAME(F変更) = "F7"
        CntFP.mcntFPstrB_NAME(F変更) = "変更"
        CntFP.mcntFPcolBColor(F変更) = gcolB変更
        CntFP.mcntFPcolFColor(F変更) = gcolF変更

        '  削除
        CntFP.mcntFPintF_FUNC(F削除) = True
        CntFP.mcntFPstrL_NAME(F削除) = "F8"
        CntFP.mcntFPstrB_NAME(F削除) = "削除"
        CntFP.mcntFPcolBColor(F削除) = gcolB削除
        CntFP.mcntFPcolFColor(F削除) = gcolF削除

        '  Print
        CntFP.mcntFPintF_FUNC(F出力) = True
        CntFP.mcntFPstrL_NAME(F出力) = "F9"
        CntFP.mcntFPstrB_NAME(F出力) = "出力"
        CntFP.mcntFPcolBColor(F出力) = gcolB印字
        CntFP.mcntFPcolFColor(F出力) = gcolF印字

        '　検索
        CntFP.mcntFPintF_FUNC(F検索) = False
        CntFP.mcntFPstrL_NAME(F検索) = "F11"
        CntFP.mcntFPstrB_NAME(F検索) = "検索"
        CntFP.mcntFPcolBColor(F検索) = Color.LightGray
        CntFP.mcntFPcolFColor(F検索) = Color.Black
        '　実行
        CntFP.mcntFPintF_FUNC(F実行) = False
        CntFP.mcntFPstrL_NAME(F実行) = "F12"
        CntFP.mcntFPstrB_NAME(F実行) = "実行"
        CntFP.mcntFPcolBColor(F実行) = Color.WhiteSmoke
        CntFP.mcntFPcolFColor(F実行) = Color.DarkGreen
        '　担当者
        CntFP.mcntFPintF_FUNC(F担当) = True
        CntFP.mcntFPstrL_NAME(F担当) = "F1 "
        CntFP.mcntFPstrB_NAME(F担当) = "担当者"
        CntFP.mcntFPcolBColor(F担当) = Color.LightGray
        CntFP.mcntFPcolFColor(F担当) = Color.Black
        '　SET
        CntFP.mcntFPintF_FUNC(F設定) = True
        CntFP.mcntFPstrL_NAME(F設定) = "F5 "
        CntFP.mcntFPstrB_NAME(F設定) = "設定"
        CntFP.mcntFPcolBColor(F設定) = Color.LightGray
        CntFP.mcntFPcolFColor(F設定) = Color.Black

        ' Fkey starts from the footer's states set above; slots not set later keep these values.
        Fkey = CntFP.mcntFPintF_FUNC

        CntFP.cntsubFP_Disp(1)

        ' sub処理区分画面設定 focuses mconCONTROL, so pointing it at txtCODE first puts focus in the code
        ' box.
        mconCONTROL = txtCODE
        '処理区分
        mint処理区分 = フリー

        sub処理区分画面設定()

        ' Runs after the mode set just above and may replace it with gintIniメンテMode.
        sub画面初期化()

        ''追加 error状態再現
        mblnChk_Cancel = False

        '担当者チェック
        subTANTO_Get(False)

        ' After a failed check glngIni担当者 is 0, so header field 8 becomes "0" and the loop below
        ' asks again. A code chosen from the list and accepted leaves a positive value and ends
        ' the loop.
        CntHP.mcntHP_NAME(8) = CStr(glngIni担当者)

        While CLng(CntHP.mcntHP_NAME(8)) <= 0
            '再入力
            subTANTO_Get(False)
        End While

        CntHP.mcntHP_Disp()


        txtCODE.Focus()
        txtCODE.Enabled = True

    End Sub

    ''' <summary>
    ''' Copies Fkey into the footer and redraws page 1, so the buttons show the new states at once.
    ''' </summary>
    Private Sub subFkey_Function()

        CntFP.mcntFPintF_FUNC() = Fkey
        CntFP.cntsubFP_Disp(1)

    End Sub
    ''' <summary>
    ''' The sender's Tag must convert to an integer from 0 to 50, or CInt or the array index throws;
    ''' the entry's memo is shown in lblMemo1.
    ''' </summary>
    Private Sub subTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intTag As Integer
        intTag = CInt(CType(sender, TextBox).Tag)
        lblMemo1.Text = mudt項目Data(intTag).mstrMemo1
    End Sub
    Private Sub subTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub
    Private Sub subFocus実行()
        CntFP.cntsubFP_Focus(F実行)
    End Sub
    ''' <summary>
    ''' Returns the screen to code entry: clears every input, re-enables txtCODE and forgets
    ''' mintTenpo. The current mode stays unless gintIniメンテMode forces one.
    ''' </summary>
    Private Sub sub画面初期化()
        btnTenpo.Visible = True
        lblCODENm.Text = ""
        txtCODE.Text = ""
        txtZEIMU.Text = ""
        txtHZIP.Text = ""
        txtHADDR.Text = ""
        txtFURIGANA.Text = ""
        txtHNAME.Text = ""
        txtHTEL.Text = ""
        txtUNAME.Text = ""
        txtUTEL.Text = ""
        txtTTENPO.Text = ""
        ' Defaults to "0" rather than empty text because fnc新規処理 and fnc変更処理 pass this box through
        ' CInt, which throws on empty text.
        txtGKUBN.Text = "0"

        ' subFkey_Function pushes Fkey to the panel.
        Fkey(F終了) = True
        Fkey(F中止) = True
        Fkey(Fフリー) = True
        Fkey(F新規) = True
        Fkey(F変更) = True
        Fkey(F削除) = True
        ' Output, search and execute stay off until a store code has been looked up.
        Fkey(F出力) = False
        Fkey(F検索) = False
        Fkey(F実行) = False
        Fkey(F担当) = True
        Fkey(F設定) = True
        subFkey_Function()
        mblnChk_Cancel = False
        ' Values 0, 1 and 2 force フリー, 新規 or 変更. With 3 or more the mode is kept, e.g. after a
        ' delete the screen stays in 削除.
        If gintIniメンテMode < 3 Then
            mint処理区分 = gintIniメンテMode
            sub処理区分画面設定()
        End If
        lblCODENm.Text = ""
        txtCODE.Enabled = True
        txtCODE.Focus()
        mintTenpo = 0
    End Sub
    ''' <summary>
    ''' Maps keys to footer actions and focus moves; with Shift held it shows footer page 2.
    ''' </summary>
    Private Sub mFrmH1249MT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim intTag As Integer
        If e.KeyCode = Keys.ShiftKey Then
            CntFP.cntsubFP_Disp(2)
        ElseIf e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F24 Then
            ' Keys.F1 is 112, so subtracting 111 gives the footer slot: F1 gives 1 and F12 gives
            ' 12, matching the F constants.
            CntFP.cntFkey_Down_Chk(e.KeyCode - 111)
        ElseIf e.KeyCode = Keys.Home Then
            ' Home opens the lookup list named by the focused control's entry, and only when that
            ' entry's mintHome is positive.
            intTag = CInt(Me.ActiveControl.Tag)
            If mudt項目Data(intTag).mintHome > 0 Then
                subHome_Key_Down(intTag)
            End If
        ElseIf e.KeyCode = Keys.Up Then
            If Me.ActiveControl.Name = "txt漢字" Then
                mblnChk_Cancel = True
            End If
            ' Up and Down step to the previous or next tab stop, wrapping around at the ends.
            Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
        ElseIf e.KeyCode = Keys.Down Then

            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

        ElseIf e.KeyCode = Keys.PageUp Then
            ' PageUp goes to the code box if it is editable, otherwise to the first tab stop after
            ' it.
            If txtCODE.Enabled Then
                txtCODE.Focus()
            Else
                Me.SelectNextControl(txtCODE, True, True, True, True)
            End If
        ElseIf e.KeyCode = Keys.PageDown Then
            ' PageDown goes to the tab stop before txtCODE, wrapping to the last control.
            Me.SelectNextControl(txtCODE, False, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Releasing Shift brings back footer page 1.
    ''' </summary>
    Private Sub mFrmH1249MT_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.ShiftKey Then
            CntFP.cntsubFP_Disp(1)
        End If
    End Sub

    ''' <summary>
    ''' Called for footer button presses. With e False it clears the cancel flags and turns
    ''' txtCODE's exit check back on.
    ''' </summary>
    Private Sub CntFP_cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer) Handles CntFP.cntFkey_Mouse
        If e = False Then
            mblnChk_Cancel = False
            mblnFButton_On = False
            txtCODE.NnsExitCheck = True
            Exit Sub
        End If
        Select Case intI
            Case F終了, F中止, F担当
                ' For F1, F3 and the operator button while the focused control's Tag is 2,
                ' txtCODE's exit check is turned off until the next e=False event turns it on
                ' again.
                Dim intTag As Integer = CInt(Me.ActiveControl.Tag)
                Select Case intTag
                    Case 2
                        txtCODE.NnsExitCheck = False
                    Case Else

                End Select
                ' With an error pending, sets mblnChk_Cancel so the txtCODE LostFocus that follows
                ' the click skips its lookup.
                If mblnERR_On = True And mblnFButton_On = False Then
                    mblnChk_Cancel = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Runs the action for a footer slot. The mode keys only recolour the screen and leave the
    ''' inputs as they are.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        Select Case e
            Case F終了
                ' F1 closes the form, which raises FormClosed and saves the settings.
                subResetErr()
                Me.Close()

            Case F中止
                subResetErr()
                sub画面初期化()

            Case Fフリー
                mint処理区分 = フリー
                sub処理区分画面設定()
            Case F新規
                mint処理区分 = 新規
                sub処理区分画面設定()

            Case F変更
                mint処理区分 = 変更
                sub処理区分画面設定()

            Case F削除
                mint処理区分 = 削除
                sub処理区分画面設定()

            Case F出力
                '*** 印字

            Case F検索
                subHome_Key_Down(2)
            Case F実行
                ' When the shared NnsTextBox error flag is set, focus moves forward from the
                ' footer instead of running the write.
                If (NnsTextBox.NnsTextBox.NnsErrValueSh) Then
                    Me.SelectNextControl(CntFP, True, True, True, True)
                Else
                    sub実行処理()
                End If

            Case F担当
                ' Set first so the list dialog opened next does not start a txtCODE lookup.
                mblnChk_Cancel = True
                subHome_Key_Down(0)

            Case F設定
                '*** 設定
                Dim frmFrmH1249MT_設定 As New FrmH1249MT_設定
                ' Opened modally and disposed straight after; the footer is redrawn because the
                ' dialog covered it.
                frmFrmH1249MT_設定.ShowDialog()
                frmFrmH1249MT_設定.Dispose()
                frmFrmH1249MT_設定 = Nothing
                CntFP.cntsubFP_Disp(1)

        End Select
    End Sub
    ''' <summary>
    ''' Clears the error flag before F1 or F3 leaves the current entry.
    ''' </summary>
    Private Sub subResetErr()
        If mblnERR_On = True Then
            mblnERR_On = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Sets the form's back colour and the mode label from mint処理区分; a value with no Case leaves
    ''' both unchanged. Focus then returns to mconCONTROL.
    ''' </summary>
    Private Sub sub処理区分画面設定()
        Select Case mint処理区分
            Case フリー
                '　ヘッダ処理区分
                Me.BackColor = gcolBフリー
                lbl処理区分.ForeColor = gcolFフリー
                lbl処理区分.Text = gstrフリー処理

            Case 新規
                '　ヘッダ処理区分
                Me.BackColor = gcolB新規
                lbl処理区分.Text = gstr新規処理
                lbl処理区分.ForeColor = gcolF新規
                lbl処理区分.Text = gstr新規処理

            Case 変更
                '　ヘッダ処理区分
                Me.BackColor = gcolB変更
                lbl処理区分.Text = gstr新規処理
                lbl処理区分.ForeColor = gcolF変更
                lbl処理区分.Text = gstr変更処理

            Case 削除
                '　ヘッダ処理区分
                Me.BackColor = gcolB削除
                lbl処理区分.Text = gstr新規処理
                lbl処理区分.ForeColor = gcolF削除
                lbl処理区分.Text = gstr削除処理
            Case 出力
                '　ヘッダ処理区分
                Me.BackColor = gcolB印字
                lbl処理区分.Text = gstr印字処理
                lbl処理区分.ForeColor = gcolF印字
                lbl処理区分.Text = gstr印字処理

        End Select
        mconCONTROL.Focus()
    End Sub
    ''' <summary>
    ''' Opens gFrmMs_Get on the master named by the entry's mintHome. Both filter conditions are
    ''' cleared first, then condition 1 is set to the range 0 to 999999999. Only tag 0 acts on a
    ''' selection.
    ''' </summary>
    Private Sub subHome_Key_Down(ByVal intTag As Integer)
        Dim intHome As Integer
        intHome = mudt項目Data(intTag).mintHome
        With gFrmMs_Get
            .mblnInCond1_Flag = False
            .mstrInCond1_Name = ""
            .mlngInCond1_From = 0
            .mlngInCond1_To = 0
            .mblnInCond2_Flag = False
            .mstrInCond2_Name = ""
            .mlngInCond2_From = 0
            .mlngInCond2_To = 0

            .mintInMaster = intHome
            .mintInKaisya = gintIni会社
            ' Set before ShowDialog so a txtCODE LostFocus raised while the dialog holds focus
            ' skips its lookup, and cleared once the dialog has closed.
            mblnChk_Cancel = True

            .mblnInCond1_Flag = True
            .mstrInCond1_Name = "メーカ:"
            .mlngInCond1_From = 0
            .mlngInCond1_To = 999999999
            ' Condition 1 was set just above and condition 2 cleared, so the height is always 500
            ' here.
            If .mblnInCond1_Flag Then
                .Height = 500
                If .mblnInCond2_Flag Then
                    .Height = 525
                End If
            End If
            .ShowDialog()
            mblnChk_Cancel = False
            If .mblnOutFlag Then
                Select Case intTag
                    Case 0
                        ' The chosen code goes into header field 8, e.g. 123 becomes "123", where
                        ' subTANTO_Get reads it on the next line.
                        CntHP.mcntHP_NAME(8) = Format(.mlngOutCD, "0")
                        subTANTO_Get(False)
                        CntFP.cntsubFP_Disp(1)
                End Select

            Else
                ' When the list is cancelled for the operator, the footer is restored from Fkey.
                If intTag = 0 Then
                    subFkey_Function()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Checks the code in header field 8 against the operator table. With blnCheck False any
    ''' registered code is accepted. With True, a nonzero stored password must match what
    ''' gobjPassWord collects.
    ''' </summary>
    Private Sub subTANTO_Get(ByVal blnCheck As Boolean)
        Dim lngTanto As Long
        Dim blnFind As Boolean
        'エラーON
        mblnERR_On = True
        ' The lookup runs only when mblnChk_Cancel is False, and the flag is cleared on every
        ' exit, so the next call always checks. subHome_Key_Down clears the flag once its list
        ' has closed, so a code picked from the list is checked too.
        If mblnChk_Cancel = False Then

            ' CLng throws if header field 8 is not numeric.
            lngTanto = CLng(CntHP.mcntHP_NAME(8))
            With gobjTanto
                .mintKAISYA = gintIni会社
                .mlngCD = lngTanto
                blnFind = .fncTANTO_Check()

            End With
            If blnFind = True Then
                If blnCheck = False Then
                    subTANTO_OK(lngTanto)
                ElseIf gobjTanto.mintPassWord = 0 Then
                    subTANTO_OK(lngTanto)
                Else
                    gobjPassWord.ShowDialog()

                    If gobjTanto.mintPassWord = gobjPassWord.mintPassWord Then
                        subTANTO_OK(lngTanto)
                    Else
                        MsgBox("パスワードが違います。担当者入力できません")
                        mblnERR_On = True
                        ' Reopens the list; an accepted pick calls subTANTO_Get again, so this
                        ' repeats until a valid code is chosen or the list is cancelled.
                        subHome_Key_Down(0)
                    End If
                End If
            Else
                CntHP.mcntHP_NAME(9) = "担当者未登録"
                ' An unknown operator is no operator: Shown keeps asking until one is chosen.
                glngIni担当者 = 0
                mblnERR_On = True
                subHome_Key_Down(0)
            End If
        End If
        ' The header is redrawn on every path, so the operator name or "担当者未登録" shows at once.
        CntHP.mcntHP_Disp()
        mblnChk_Cancel = False
    End Sub
    ''' <summary>
    ''' Puts the accepted code and name into the header and into the globals that FormClosed saves,
    ''' clears the error flag, and sends focus back to the code area.
    ''' </summary>
    Private Sub subTANTO_OK(ByVal lngTANTO As Long)
        CntHP.mcntHP_NAME(8) = CStr(lngTANTO)
        CntHP.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name
        glngIni担当者 = lngTANTO
        gintIni担当Level = gobjTanto.mintLevel
        mblnERR_On = False
        If txtCODE.Enabled Then
            txtCODE.Focus()
        Else
            Me.SelectNextControl(txtCODE, True, True, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Appends the reading received from txtZEIMU to txtHZIP and trims the result to 20 bytes; an
    ''' empty reading clears txtHZIP.
    ''' </summary>
    Private Sub txtZEIMU_NnsFurigana(ByVal strFurigana As String) Handles txtZEIMU.NnsFurigana

        If strFurigana <> "" Then

            txtHZIP.Text &= strFurigana
            sub文字修正()

        Else
            txtHZIP.Text = ""
        End If


    End Sub

    ''' <summary>
    ''' Applies the same 20-byte trim when txtHZIP loses focus.
    ''' </summary>
    Private Sub txtHZIP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        sub文字修正()

    End Sub
    ''' <summary>
    ''' Converts the text to narrow form and keeps at most 20 characters, then drops characters from
    ''' the end until the Shift_JIS size is 20 bytes or less. Example: 17 ASCII characters plus 3
    ''' kanji are 23 bytes; removing the last two kanji gives 19 bytes. Empty text never enters the
    ''' loop.
    ''' </summary>
    Private Sub sub文字修正()
        Dim int漢字の長さ As Integer = 20

        txtHZIP.Text = Mid(StrConv(txtHZIP.Text, VbStrConv.Narrow), 1, int漢字の長さ)

        '取得した値をShift_JISコードに変換して、20バイトを超えるあいだループする
        While Shift_JIS.GetByteCount(txtHZIP.Text) > int漢字の長さ
            '末尾から1文字を削除
            txtHZIP.Text = Mid(txtHZIP.Text, 1, Len(txtHZIP.Text) - 1)
        End While
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then checks again whether the store's record exists, because the
    ''' screen state was decided when the code was entered. Insert runs only if the record is
    ''' absent; update or delete runs only if it is present. The screen is reset afterwards in every
    ''' case.
    ''' </summary>
    Private Sub sub実行処理()
        Dim blnNowTenpo As Boolean
        Dim blnActionOK As Boolean
        Dim msg As String = ""
        Dim dr As DialogResult
        If gblnIni実行chk = False Then
        Else
            If mint処理区分 = 新規 Then
                msg = "　新規登録処理　を実行してもいいですか？　"
            ElseIf mint処理区分 = 変更 Then
                msg = "　変更登録処理　を実行してもいいですか？　"
            ElseIf mint処理区分 = 削除 Then
                msg = "　削除処理　を実行してもいいですか？　"

            End If
            dr = MessageBox.Show(msg, "確認", MessageBoxButtons.YesNo)

            If dr = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        With gobjSyuzei
            .mintKAISYA = gintIni会社
            .mintCD = mintTenpo

            ' The recheck result decides the branch: 新規 needs False, while 変更 and 削除 need True; a
            ' mismatch shows a warning and nothing is written.
            blnNowTenpo = .FncSYUZEI_Check()
            If mint処理区分 = 新規 Then
                If blnNowTenpo Then
                    MsgBox("すでに登録されています。" & vbCrLf & vbCrLf & "メンテナンス中に他で登録されたと思われます。", , "警告")
                    blnActionOK = False
                Else
                    blnActionOK = fnc新規処理()
                End If
            Else
                If blnNowTenpo Then
                    If mint処理区分 = 変更 Then
                        blnActionOK = fnc変更処理()
                    Else
                        blnActionOK = fnc削除処理()
                    End If
                Else
                    MsgBox("まだ登録されていません。" & vbCrLf & vbCrLf & "メンテナンス中に他で削除されたと思われます。", , "警告")
                    blnActionOK = False
                End If
            End If
        End With

        ' A success message goes to footer page 5 and a failure to a message box; either way
        ' sub画面初期化 then returns to code entry.
        If blnActionOK Then
            If mint処理区分 = 新規 Then
                CntFP.mcntFPstrMsg = "酒税報告書店舗 : " & CStr(mintTenpo) & " を新規登録しました。"
            ElseIf mint処理区分 = 変更 Then
                CntFP.mcntFPstrMsg = "酒税報告書店舗 : " & CStr(mintTenpo) & " を変更登録しました。"
            ElseIf mint処理区分 = 削除 Then
                CntFP.mcntFPstrMsg = "酒税報告書店舗 : " & CStr(mintTenpo) & " を削除しました。"
            End If

            CntFP.cntsubFP_Disp(5)
        Else
            MsgBox("酒税報告書店舗 : " & CStr(mintTenpo) & " の登録(削除)に失敗しました。")
        End If
        sub画面初期化()
    End Sub

    ''' <summary>
    ''' Clears the helper, sets company, store, terminal and program id, copies the trimmed inputs
    ''' into mudtSYUZEI(0), and returns fncSYUZEI_新規's result. CInt on txtGKUBN throws on
    ''' non-numeric text.
    ''' </summary>
    Private Function fnc新規処理() As Boolean

        fnc新規処理 = True

        With gobjSyuzei

            .subSYUZEI_Clear_All()
            .mintKAISYA = gintIni会社
            .mintCD = mintTenpo
            .mintTNMTNO = gintIni端末
            .mstrPGMID = gstrPGMID

            With .mudtSYUZEI(0)
                '酒税報告書データ部テーブル"
                .mstrZEIMU = Trim(txtZEIMU.Text.Trim)
                .mstrHZIP = Trim(txtHZIP.Text.Trim)
                .mstrHADDR = Trim(txtHADDR.Text)
                .mstrHNAME = Trim(txtHNAME.Text)
                .mstrHTEL = Trim(txtHTEL.Text)
                .mstrUNAME = Trim(txtUNAME.Text)
                .mstrUTEL = Trim(txtUTEL.Text)
                .mstrTTENPO = Trim(txtTTENPO.Text)
                .mintGKUBN = CInt(txtGKUBN.Text)
                'フリガナ取得用
                .mstrFURIGANA = Trim(txtFURIGANA.Text)

            End With
            fnc新規処理 = .fncSYUZEI_新規()
        End With
    End Function

    ''' <summary>
    ''' Same as fnc新規処理, except that it also sets the helper's mbln有効 entries 3 to 12 to True before
    ''' calling fncSYUZEI_変更.
    ''' </summary>
    Private Function fnc変更処理() As Boolean
        Dim i As Integer

        fnc変更処理 = True

        With gobjSyuzei
            .subSYUZEI_Clear_All()
            .mintKAISYA = gintIni会社
            .mintCD = mintTenpo
            .mintTNMTNO = gintIni端末
            .mstrPGMID = gstrPGMID
            For i = 3 To 12
                .mbln有効(i) = True
            Next

            With .mudtSYUZEI(0)
                '酒税報告書データ部テーブル"
                .mstrZEIMU = Trim(txtZEIMU.Text.Trim)
                .mstrHZIP = Trim(txtHZIP.Text.Trim)
                .mstrHADDR = Trim(txtHADDR.Text)
                .mstrHNAME = Trim(txtHNAME.Text)
                .mstrHTEL = Trim(txtHTEL.Text)
                .mstrUNAME = Trim(txtUNAME.Text)
                .mstrUTEL = Trim(txtUTEL.Text)
                .mstrTTENPO = Trim(txtTTENPO.Text)
                .mintGKUBN = CInt(txtGKUBN.Text)
                'フリガナ取得用
                .mstrFURIGANA = Trim(txtFURIGANA.Text)

            End With
            fnc変更処理 = .fncSYUZEI_変更()

        End With
    End Function

    ''' <summary>
    ''' Sets only company and store as the key, without clearing the helper, and returns False only
    ''' when fncSYUZEI_削除 does.
    ''' </summary>
    Private Function fnc削除処理() As Boolean

        fnc削除処理 = True
        With gobjSyuzei
            .mintKAISYA = gintIni会社
            .mintCD = mintTenpo

            If .fncSYUZEI_削除() = True Then

            Else
                fnc削除処理 = False
            End If
        End With
    End Function

    ''' <summary>
    ''' Records the new focus target first so a later mode change returns there. The lookup is
    ''' skipped when a cancel is pending or the box reports an error; the flag is cleared on both
    ''' paths.
    ''' </summary>
    Private Sub txtCODE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCODE.LostFocus
        Dim intTenpo As Integer


        mconCONTROL = Me.ActiveControl
        If mblnChk_Cancel = True Or txtCODE.NnsErrValue Then

            mblnChk_Cancel = False

            Exit Sub
        End If
        With gobjSyuzei
            ' Comparing a string with Nothing treats Nothing as "", so empty text takes this
            ' branch and focus goes back to the box.
            If txtCODE.Text = Nothing Then
                txtCODE.Focus()
                mblnERR_On = True
            Else
                intTenpo = CInt(txtCODE.Text)
                ' 初期設定
                .subSYUZEI_Clear_All()
                'キー SET
                .mintKAISYA = gintIni会社
                '店番を保存しておく。
                .mintCD = intTenpo
                mintTenpo = intTenpo
                ' A stored record goes to subSYUZEI_Get only if both the check and the read
                ' succeed; otherwise the code is treated as unregistered.
                If .FncSYUZEI_Check() = True Then
                    If .FncSYUZEI_Get() Then
                        subSYUZEI_Get(intTenpo)
                    Else
                        subSYUZEI_Noget(intTenpo)
                    End If
                Else
                    subSYUZEI_Noget(intTenpo)
                End If
            End If
        End With

        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' For a stored code in フリー, 変更 or 削除, shows the record and locks the code. Only F3, F7, F8 and
    ''' F12 stay on, so the operator can switch between change and delete but cannot close. In 新規
    ''' mode the code is refused and cleared.
    ''' </summary>
    Private Sub subSYUZEI_Get(ByVal intTenpo As Integer)

        If mint処理区分 = フリー Or mint処理区分 = 変更 Or mint処理区分 = 削除 Then

            subSYUZEI_Disp()

            If mint処理区分 = フリー Then
                mint処理区分 = 変更
            End If
            sub処理区分画面設定()
            Fkey(F終了) = False
            Fkey(F中止) = True
            Fkey(Fフリー) = False
            Fkey(F新規) = False
            Fkey(F変更) = True
            Fkey(F削除) = True
            Fkey(F出力) = False
            Fkey(F検索) = False
            Fkey(F実行) = True
            Fkey(F担当) = False
            Fkey(F設定) = False
            subFkey_Function()

            mblnERR_On = False
            ' Focus moves to the first field before txtCODE is disabled, so it does not stay on a
            ' disabled control.
            txtZEIMU.Focus()
            txtCODE.Enabled = False
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)
        Else
            lblCODENm.Text = intTenpo & " は登録済みです。"
            MsgBox("すでに酒税報告店舗は登録済みです。", , "注意")

            mblnERR_On = True

            txtCODE.Text = ""
            txtCODE.Focus()
        End If

    End Sub

    ''' <summary>
    ''' For an unknown code in フリー or 新規, switches to 新規 and leaves only F3 and F12 on. In 変更 or 削除
    ''' the code is refused and cleared.
    ''' </summary>
    Private Sub subSYUZEI_Noget(ByVal intTenpo As Integer)
        '新規処理

        If mint処理区分 = フリー Or mint処理区分 = 新規 Then

            lblCODENm.Text = ""
            mint処理区分 = 新規
            mintTenpo = intTenpo

            sub処理区分画面設定()
            ' Store 99999 is the all-store total: its label is "全店合計", the store picker is hidden
            ' and its store list is left blank.
            If mintTenpo = 99999 Then
                lblCODENm.Text = "全店合計"
                btnTenpo.Visible = False
                txtTTENPO.Text = ""
            End If
            Fkey(F終了) = False
            Fkey(F中止) = True
            Fkey(Fフリー) = False
            Fkey(F新規) = False
            Fkey(F変更) = False
            Fkey(F削除) = False
            Fkey(F出力) = False
            Fkey(F検索) = False
            Fkey(F実行) = True
            Fkey(F担当) = False
            Fkey(F設定) = False
            mblnERR_On = False
            txtCODE.Enabled = False
            subFkey_Function()
            txtCODE.Focus()
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)

        Else
            lblCODENm.Text = intTenpo & " は未登録です。"

            MsgBox("酒税報告店舗は未登録です。", , "注意")

            mblnERR_On = True

            txtCODE.Text = ""
            txtCODE.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fills the inputs from mudtSYUZEI(0), filled by FncSYUZEI_Get. For 99999 there is no
    ''' store-name lookup and the store list is blank; otherwise the name comes from gobjTenpo, or
    ''' "未登録" if it is not found.
    ''' </summary>
    Private Sub subSYUZEI_Disp()

        With gobjSyuzei.mudtSYUZEI(0)

            If mintTenpo = 99999 Then
                lblCODENm.Text = "全店合計"
                btnTenpo.Visible = False
                txtTTENPO.Text = ""
            Else
                With gobjTenpo
                    .mintKAISYA = gintIni会社
                    .mintCD = mintTenpo
                    If .fncTENPO_Check() Then
                        lblCODENm.Text = .mstrTENPO_Name
                    Else
                        lblCODENm.Text = "未登録"
                    End If
                End With
                btnTenpo.Visible = True
                txtTTENPO.Text = .mstrTTENPO
            End If
            '税務署名
            txtZEIMU.Text = .mstrZEIMU
            txtHZIP.Text = .mstrHZIP
            txtHADDR.Text = .mstrHADDR
            txtHNAME.Text = .mstrHNAME
            txtHTEL.Text = .mstrHTEL
            txtUNAME.Text = .mstrUNAME
            txtUTEL.Text = .mstrUTEL
            txtGKUBN.Text = Format(.mintGKUBN, "0")
            txtFURIGANA.Text = .mstrFURIGANA
        End With

    End Sub

    ''' <summary>
    ''' Opens a store picker for codes 0 to 99999 and titles it with lblCODE's text minus "*" and
    ''' ":". Only when the picker is confirmed, txtTTENPO is replaced with the chosen codes joined
    ''' in list order, e.g. stores 3 and 15 give "3,15".
    ''' </summary>
    Private Sub btnTenpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTenpo.Click
        Dim blnFind As Boolean
        Dim frmTenpo As Frm店舗選択.mFrm店舗選択
        Dim i As Integer
        Dim intMAX As Integer
        Dim strTENPO As String
        Dim strTEN() As String

        strTEN = Split(txtTTENPO.Text, ",")
        intMAX = strTEN.Length

        ''店舗選択
        frmTenpo = New Frm店舗選択.mFrm店舗選択
        With frmTenpo
            .SetCommConnection(gobjCommDB.CommConnection)
            .gobjcommDB = gobjCommDB

            .mint店舗選択 = 10
            .mstr名称 = Replace(Replace(lblCODE.Text, "*", ""), ":", "")
            .mintTenpo_S = 0
            .mintTenpo_E = 99999
            .gobjcommDB.mbln起動終了No_Log = True
            .ShowDialog()
            .Refresh()
            If .mblnOutFlag Then
                blnFind = False
                strTENPO = ""
                For i = 0 To .mintTenpo_Max - 1
                    If .mudtTENPO_SET(i).blnTSEL = True Then

                        If blnFind = False Then
                            ' "####0" writes the code without leading zeros, with at least one
                            ' digit.
                            strTENPO &= Format(.mudtTENPO_SET(i).intCd, "####0")
                            blnFind = True
                        Else
                            strTENPO &= "," & Format(.mudtTENPO_SET(i).intCd, "####0")
                        End If
                    End If
                Next
                txtTTENPO.Text = strTENPO
            End If
            ' Focus moves to the control after txtTTENPO whether or not the picker was confirmed.
            Me.SelectNextControl(txtTTENPO, True, True, True, True)
        End With
        frmTenpo.Dispose()
        frmTenpo = Nothing


    End Sub
    Private Sub subTextBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


    End Sub
End Class
