' Runs the launcher menu form. On load it starts gobjCommDB, opens the database and copies its
' initial settings into the global Ini values. When first shown it reads the menu definition file
' and keeps the rows for the configured menu number, filtered by terminal and operator (担当者)
' level, as up to 24 groups of 24 items on 12 function-key tabs split into a front and a back
' page. mMenu_Data is the shared table that every tab, item, tree, keyboard and mouse handler
' reads, with intDispTagNO naming the group on screen and blnFrontMenu the page. Choosing an item
' by button, tree node or typed number goes through subMenu_Item_Exec, which checks any password,
' then creates the program's form in this process or starts it as a separate process, and outside
' multi-run mode rebuilds the menu through SubMenu_Reset when the program ends. Each launch result
' is saved to an XML file and shown on two labels, and old log files are purged whenever the menu
' table is rebuilt and again when the form closes.
Option Explicit On

Imports System.Windows.Forms
Imports System.IO
Imports System.Reflection
Imports System.Xml.Serialization

Imports cls共通.cls共通処理
Imports cls共通.mFrmPassWord
Imports clsTANTO.mclsTANTO
Imports frmMASTER_GET.mfrmMASTER_GET
Imports clsCommDB.mclsCommDB

Public Class mfrmMENU

    ''' <summary>
    ''' Shared operator lookup object. frmMENU_Load hands it the open connection and gobjCommDB
    ''' before any lookup runs.
    ''' </summary>
    Public gobjTanto As New mclsTANTO
    ''' <summary>
    ''' Password dialog shared by item passwords and operator passwords. Its mintPassWord holds the
    ''' number entered at the last ShowDialog.
    ''' </summary>
    Public gobjPassWord As New mFrmPassWord
    ''' <summary>
    ''' Master search dialog used to pick an operator. It receives the shared connection and log
    ''' settings in frmMENU_Load.
    ''' </summary>
    Public gFrmMs_Get As New mfrmMASTER_GET
    ''' <summary>
    ''' Database and settings object. It must stay declared above mstrUSER_DIR, because that field's
    ''' initializer reads from it while the form is being constructed.
    ''' </summary>
    Public gobjCommDB As New mclsCommDB


    Private Const strExecMenuFileName As String = "ini\MenuExec.xml"              'メニュー最終実行 確認用XMLファイル名

    Private cntbtnTagArray(12) As Button           'タブボタン　コントロール配列
    Private cntbtnItemArray(24) As Button          'メニューボタン　コントロール配列

    ''' <summary>
    ''' The first index is the group: 1 to 12 on the front page, 13 to 24 on the back. The second
    ''' index is the item: 0 holds the group's tab label and 1 to 24 the item buttons. Row 0 is not
    ''' used, because group-0 rows of the file feed the header panel instead.
    ''' </summary>
    Private mMenu_Data(24, 24) As mMenu_type   '構造体配列
    ''' <summary>
    ''' One parsed line of the menu definition file, filled field by field by
    ''' subMenu_Ini_Read_Syori. Fields after the line's last comma keep their default value.
    ''' </summary>
    Private Structure mFile_type                          'メニューファイル1作業データ
        Dim intMenuNo As Integer
        Dim intTagNo As Integer
        Dim intItemNO As Integer
        Dim strName As String
        Dim strExEC As String
        Dim intPass As Integer
        Dim intExEcLevel As Integer
        Dim intReadLevel As Integer
        Dim strDummy As String
    End Structure

    ''' <summary>
    ''' One cell of mMenu_Data. blnMenu_Flag alone decides whether the cell is drawn, listed in the
    ''' tree and executable, so a cell that keeps old text but has a False flag stays hidden.
    ''' </summary>
    Private Structure mMenu_type                          '表示メニューデータ
        Dim blnMenu_Flag As Boolean
        Dim strMenu_Name As String
        Dim strMenu_Exec As String
        Dim intMenu_Pass As Integer
        Dim intMenu_Level As Integer
    End Structure

    ''' <summary>
    ''' Kept rows in file order. Only entries below intMaxFile_Item count, because the array is
    ''' grown with ReDim Preserve and never shrunk.
    ''' </summary>
    Private mReadData() As mFile_type                              'ファイル読み込み　構造体
    Private intMaxFile_Item As Integer = 0                        'ファイル読み込み数

    Private blnFrontMenu As Boolean = True                          '前グループ表示　フラグ　True:前　False:後ろ
    Private blntreeView As Boolean = False                           'ツリービュー表示中　フラグ　True:表示中 False:非表示
    ''' <summary>
    ''' Group number on screen, 1 to 24. subMenu_Item_Exec and the item mouse handlers index
    ''' mMenu_Data with it, so it must name the group whose items are drawn.
    ''' </summary>
    Private intDispTagNO As Integer = 0                             '現在表示されているタグ№
    ''' <summary>
    ''' Holds intDispTagNO while a tree selection borrows that field.
    ''' </summary>
    Private intDispTagBAK As Integer = 0                             '現在表示されているタグ№
    ''' <summary>
    ''' Relative path of the menu definition. frmMENU_Load prefixes the user directory and user id
    ''' when gintSYS_TYPE is 1.
    ''' </summary>
    Private strMenuIniFile As String = "INI/端末設定/Menu.ini"     '実行　メニューファイル名
    ''' <summary>
    ''' intExec_Level, intLoad_Level and intLoad_Menu are overwritten from the password field of
    ''' group-0 rows 8, 9 and 7 by submReadData_To_mMenuData.
    ''' </summary>
    Private intExec_Level As Integer = 9
    Private intLoad_Level As Integer = 9
    Private intLoad_Menu As Integer = 0

    ''' <summary>
    ''' Set to False by submReadData_To_mMenuData as soon as any visible row lies in groups 13 to
    ''' 24. While it is True, Shift stays on the front page and no page hint is shown.
    ''' </summary>
    Private blnFrontOnly As Boolean = True
    '前後グループタグを持たない場合にTRUE

    Private XmlExecFile As String = "INI/ExecMenu.xml"   'メニュー最終実行 確認用XMLファイル名
    ''' <summary>
    ''' The same encoding is used for writing and reading the last-run XML file, so both sides agree
    ''' on the bytes.
    ''' </summary>
    Private Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

    ''' <summary>
    ''' Last-run record. ExecMenuFileWrite fills and saves it, and ExecMenuFileRead replaces it with
    ''' the file's contents.
    ''' </summary>
    Private cls As New XmlData
    Private serializer As System.Xml.Serialization.XmlSerializer = New XmlSerializer(GetType(XmlData))

    ''' <summary>
    ''' Upper-case file names that subMenu_Item_Exec always opens as forms in this process with the
    ''' parameterless constructor, without calling CheckConstructor. Filled from QuickStart.ini and
    ''' from fixed names in frmMENU_Shown.
    ''' </summary>
    Private mQuickStartList As New ArrayList

    'メニュー最終実行　管理コード
    Public Structure XmlData
        Public XmlExecMenu As String    '実行メニュー
        Public XmlExecFile As String    '実行ファイル名
        Public XmlExecDate As String    '実行年月日時刻
        Public XmlExecSt As String     '実行結果
    End Structure

    ''' <summary>
    ''' Exec string, name and group of the last launch. ReShowMe uses them to record the result once
    ''' a process ends, and SubMenu_Reset uses them to return to that group.
    ''' </summary>
    Private gstrExecFile As String
    Private gstrExecName As String
    Private gintBacktagNo As Integer
    Delegate Sub ReShowDelegate()
    ''' <summary>
    ''' Set just before a process launch and handed to Invoke by Proc_Exit, because Process.Exited
    ''' is raised off the UI thread.
    ''' </summary>
    Private mdgtReShow As ReShowDelegate

    Private mstrUSER_DIR As String = gobjCommDB.mstrUSER_DIR


#Region "終了処理"
    ''' <summary>
    ''' Writes an end entry through gobjCommDB, closes its connection and then drops the shared
    ''' objects. No handler that uses them may run after this point.
    ''' </summary>
    Private Sub mfrmMENU_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        gobjCommDB.psbログ出力("終了")
        gobjCommDB.mcnnMate.Close()
        gobjCommDB = Nothing
        gobjTanto = Nothing
        gFrmMs_Get = Nothing
    End Sub

    ''' <summary>
    ''' Whatever the close reason, old MATE log files are purged here before the form closes.
    ''' </summary>
    Private Sub mfrmMENU_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
        End If
        DeleteOldLogFile()
    End Sub
#End Region

#Region "OnLoad文"
    ''' <summary>
    ''' Keyboard shortcuts: Shift switches page, F1 to F12 pick a group on the current page, Ctrl
    ''' toggles the tree, End closes the menu and Home changes the operator.
    ''' </summary>
    Private Sub frmMENU_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.ShiftKey Then
            ' Shift moves to the back page only when one exists. Otherwise it redraws the front
            ' page and shows no hint.
            If blnFrontMenu = True And blnFrontOnly = False Then
                subMenu_Tag_Text_Set(False)
                blnFrontMenu = False
                lblTagMsg.Text = "前グループ(Shift)"
            Else
                subMenu_Tag_Text_Set(True)
                blnFrontMenu = True
                If blnFrontOnly = False Then
                    lblTagMsg.Text = "次グループ(Shift)"
                End If
            End If
        ElseIf e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F12 Then
            If blnFrontMenu = True Then
                ' Keys.F1 is 112, so on the front page F1 gives group 1 and F12 gives 12. A key
                ' for a group without a tab label still selects it and shows an empty item grid.
                intDispTagNO = e.KeyCode - 111
                subMenu_TagItem_Disp(intDispTagNO)
            Else
                ' On the back page F1 gives 112 - 99 = 13 and F12 gives 24.
                intDispTagNO = e.KeyCode - 99
                subMenu_TagItem_Disp(intDispTagNO)
            End If
        ElseIf e.KeyCode = Keys.ControlKey Then
            subTreeView_Disp()
        ElseIf e.KeyCode = Keys.End Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Home Then
            subTanto_Change()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the shared objects before the form is first shown. A failed start or a failed
    ''' database connection ends the whole application with End, which stops the process without
    ''' raising the closing events.
    ''' </summary>
    Private Sub frmMENU_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strLine As String
        Dim logoFileName As String = "IMAGE/NetMatelogo.gif"
        Dim memo1FileName As String = "IMAGE/Memo1.txt"
        Dim memo2FileName As String = "IMAGE/Memo2.txt"

        gstrVER = "Ver " & Me.ProductVersion
        gstrAPL_PATH = Application.StartupPath

        gobjCommDB.mstrPATH = gstrAPL_PATH
        If gobjCommDB.pfc共通開始(Nothing) = False Then
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
        End If

        If gobjCommDB.pfcDBOpen() = False Then
            'ＤＢ接続失敗表示
            MsgBox("データベースに接続できませんでした。強制終了いたします。")
            End
        End If

        ' The operator lookup and the master dialog share the one connection opened above, so
        ' these assignments must follow pfcDBOpen.
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mobjcommDB = gobjCommDB
        gFrmMs_Get.mobjCmn.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gFrmMs_Get.mobjCmn.mstrMs_Log = gobjCommDB.mstrMs_Log
        ' The start date and time are taken from the database clock, not from the local machine.
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintInt複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
        gintIni複数実行 = gobjCommDB.Xml初期設定.Xml複数実行
        gintIni担当初期化 = gobjCommDB.Xml初期設定.Xml担当初期化
        ' A missing menu number becomes 0, so only file rows whose first field is 0 are then
        ' loaded.
        If gobjCommDB.Xml初期設定.Xmlメニュー番号 = Nothing Then
            gintIniメニュー番号 = 0
        Else
            gintIniメニュー番号 = gobjCommDB.Xml初期設定.Xmlメニュー番号
        End If
        '==20111216===>
        With gobjCommDB
            ' For gintSYS_TYPE 1 both files move under a per-user folder; for example XmlExecFile
            ' becomes mstrUSER_DIR & "/" & gstrUSER_ID & "/INI/ExecMenu.xml".
            If .gintSYS_TYPE = 1 Then
                XmlExecFile = mstrUSER_DIR & "/" & .gstrUSER_ID & "/" & XmlExecFile
                strMenuIniFile = mstrUSER_DIR & "/" & .gstrUSER_ID & "/" & strMenuIniFile
            End If
        End With
        '<===20111216====

        With gobjCommDB
            If .gintSYS_TYPE = 1 Then
                Me.BackColor = Color.Lavender
                ' The logo is only shown when the image file exists; otherwise the picture box
                ' keeps its designer state.
                If System.IO.File.Exists(logoFileName) Then
                    CntHeadPanelMenu.PBx1.Visible = True
                    Dim fs As New System.IO.FileStream(logoFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    CntHeadPanelMenu.PBx1.Image = System.Drawing.Image.FromStream(fs)
                    fs = Nothing
                End If

                If System.IO.File.Exists(memo1FileName) Then
                    Dim sr As New System.IO.StreamReader(memo1FileName, System.Text.Encoding.Default)
                    ' Only the first line of each memo file is used. An empty file or an empty
                    ' first line compares equal to Nothing in VB and leaves the memo hidden.
                    strLine = sr.ReadLine()
                    sr.Close()
                    If strLine = Nothing Then
                        GoTo NEXT1
                    End If
                    Me.Memo1.Visible = True
                    Me.Memo1.Text = strLine
                End If
NEXT1:
                ' Memo2 follows the same rule as Memo1, and the jump above skips straight to it
                ' when Memo1 has nothing to show.
                If System.IO.File.Exists(memo2FileName) Then
                    Dim sr As New System.IO.StreamReader(memo2FileName, System.Text.Encoding.Default)
                    strLine = sr.ReadLine()
                    sr.Close()
                    If strLine = Nothing Then
                        GoTo NEXT2
                    End If
                    Me.Memo2.Visible = True
                    Me.Memo2.Text = strLine
                End If
            End If
        End With
NEXT2:
    End Sub

    ''' <summary>
    ''' Start-up runs in a fixed order. The button arrays must exist before subMenu_Data_Clear
    ''' writes their Text, the file must be read before the table is built, and the table must be
    ''' built before the tree and the tabs are drawn.
    ''' </summary>
    Private Sub frmMENU_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        CntHeadPanelMenu.mcntHP_Init()                          'メニュー情報　行の初期化
        ' Header slots 3 to 9 hold label and value pairs for store, terminal and operator. Slots 0
        ' to 2 come from group-0 rows of the menu file.
        CntHeadPanelMenu.mcntHP_NAME(3) = "店舗番号:"

        CntHeadPanelMenu.mcntHP_NAME(4) = Format(gintIni店舗, "####0")
        CntHeadPanelMenu.mcntHP_NAME(5) = "端末番号:"

        CntHeadPanelMenu.mcntHP_NAME(6) = Format(gintIni端末, "####0") '端末
        CntHeadPanelMenu.mcntHP_NAME(7) = "担当者:"

        Call subtanto_Get()

        CntHeadPanelMenu.mcntHP_Disp()
        ' Shows the last run on the labels before any program can be launched.
        ExecMenuFileRead()                  '最終実行状況確認用　XMLファイル
        Call subMenu_CntARRAY_set()         'Select操作用にコントロール配列作成
        Call subMenu_Data_Clear()           '表示メニュー　構造体　クリア
        Call subMenu_Ini_Read_Syori()       'メニュー格納ファイル読み込み処理
        If IsDisposed Then Exit Sub         'メニュー定義ファイル無しで終了済み
        submReadData_To_mMenuData()
        subTreeView_Data_Set()
        blnFrontMenu = True                                     '前グループ表示　フラグセット
        Call subMenu_Tag_Text_Set(blnFrontMenu)                 'タグボタン表示　前処理文字表示
        CntHeadPanelMenu.mcntHP_Disp()

        If blnFrontOnly = False Then
            lblTagMsg.Text = "次グループ(Shift)"
        End If

        ' File entries are added first and the fixed names after them. Duplicates do no harm,
        ' because the list is only searched with IndexOf.
        subLoadQuickStart()

        mQuickStartList.Add("SK0209.EXE")
        mQuickStartList.Add("SK0301.EXE")
        mQuickStartList.Add("SK0302.EXE")
        mQuickStartList.Add("SK0401.EXE")
        mQuickStartList.Add("SK0407.EXE")
        mQuickStartList.Add("SK0420.EXE")
        mQuickStartList.Add("SK0501.EXE")
        mQuickStartList.Add("SK0703.EXE")

        ' In forced-operator mode the operator must be chosen at start. subTanto_Change closes the
        ' menu if none is given.
        If gintIni担当初期化 = 1 Then
            subTanto_Change()
        End If

    End Sub

    ''' <summary>
    ''' Binds the designer buttons to array slots and hooks one shared set of handlers to each. The
    ''' handlers read the button's Tag to tell which tab or item raised the event.
    ''' </summary>
    Private Sub subMenu_CntARRAY_set()
        Dim I As Integer = 0
        cntbtnTagArray(1) = btntag01
        cntbtnTagArray(2) = btntag02
        cntbtnTagArray(3) = btntag03
        cntbtnTagArray(4) = btntag04
        cntbtnTagArray(5) = btntag05
        cntbtnTagArray(6) = btntag06
        cntbtnTagArray(7) = btntag07
        cntbtnTagArray(8) = btntag08
        cntbtnTagArray(9) = btntag09
        cntbtnTagArray(10) = btntag10
        cntbtnTagArray(11) = btntag11
        cntbtnTagArray(12) = btntag12

        cntbtnItemArray(1) = btnItem01
        cntbtnItemArray(2) = btnItem02
        cntbtnItemArray(3) = btnItem03
        cntbtnItemArray(4) = btnItem04
        cntbtnItemArray(5) = btnItem05
        cntbtnItemArray(6) = btnItem06
        cntbtnItemArray(7) = btnItem07
        cntbtnItemArray(8) = btnItem08
        cntbtnItemArray(9) = btnItem09
        cntbtnItemArray(10) = btnItem10
        cntbtnItemArray(11) = btnItem11
        cntbtnItemArray(12) = btnItem12
        cntbtnItemArray(13) = btnItem13
        cntbtnItemArray(14) = btnItem14
        cntbtnItemArray(15) = btnItem15
        cntbtnItemArray(16) = btnItem16
        cntbtnItemArray(17) = btnItem17
        cntbtnItemArray(18) = btnItem18
        cntbtnItemArray(19) = btnItem19
        cntbtnItemArray(20) = btnItem20
        cntbtnItemArray(21) = btnItem21
        cntbtnItemArray(22) = btnItem22
        cntbtnItemArray(23) = btnItem23
        cntbtnItemArray(24) = btnItem24

        For I = 1 To 12
            AddHandler cntbtnTagArray(I).Click, AddressOf subTabButton_click
            AddHandler cntbtnTagArray(I).MouseEnter, AddressOf subTagBtnMouseIN
            AddHandler cntbtnTagArray(I).MouseLeave, AddressOf subTagBtnMouseOut
        Next

        For I = 1 To 24
            AddHandler cntbtnItemArray(I).Click, AddressOf subItemButton_click
            AddHandler cntbtnItemArray(I).MouseEnter, AddressOf subItembtnMouseIN
            AddHandler cntbtnItemArray(I).MouseLeave, AddressOf subItemBtnMouseOut
        Next

    End Sub

    ''' <summary>
    ''' One loop of 24 clears the 12 tab texts (kept in range by the intTagNO &lt; 13 test), the 24
    ''' item texts, and table cells with group and item 1 to 24. Column 0, which holds the tab
    ''' labels, is not reset by this loop.
    ''' </summary>
    Private Sub subMenu_Data_Clear()

        Dim intTagNO As Integer = 0
        Dim intMenuNO As Integer = 0

        For intTagNO = 1 To 24
            If intTagNO < 13 Then
                cntbtnTagArray(intTagNO).Text = ""
            End If
            cntbtnItemArray(intTagNO).Text = ""
            For intMenuNO = 1 To 24
                mMenu_Data(intTagNO, intMenuNO).blnMenu_Flag = False
                mMenu_Data(intTagNO, intMenuNO).strMenu_Name = ""
                mMenu_Data(intTagNO, intMenuNO).strMenu_Exec = ""
                mMenu_Data(intTagNO, intMenuNO).intMenu_Pass = 0
                mMenu_Data(intTagNO, intMenuNO).intMenu_Level = 0
            Next
        Next
    End Sub
    ''' <summary>
    ''' Fills a fixed sample layout straight into mMenu_Data: tab labels in column 0 of groups 1, 2,
    ''' 14 and 24 and a few items under each. It bypasses the file and the level filter.
    ''' </summary>
    Private Sub subMenu_Dummy_Data_set()
        mMenu_Data(1, 0).blnMenu_Flag = True                  '1OK
        mMenu_Data(1, 0).strMenu_Name = "メンテナンス"
        mMenu_Data(1, 0).strMenu_Exec = ""
        mMenu_Data(1, 0).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(1, 0).intMenu_Level = 0                     'レベル

        mMenu_Data(1, 1).blnMenu_Flag = True                  '1OK
        mMenu_Data(1, 1).strMenu_Name = "システムマスターメンテナンス"
        mMenu_Data(1, 1).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(1, 1).intMenu_Pass = 1111                    '暗証番号
        mMenu_Data(1, 1).intMenu_Level = 0                     'レベル

        mMenu_Data(1, 2).blnMenu_Flag = True                  '1OK
        mMenu_Data(1, 2).strMenu_Name = "部門マスター　メンテナンス"
        mMenu_Data(1, 2).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(1, 2).intMenu_Pass = 1234                    '暗証番号
        mMenu_Data(1, 2).intMenu_Level = 0                     'レベル

        mMenu_Data(1, 9).blnMenu_Flag = True                  '9OK
        mMenu_Data(1, 9).strMenu_Name = "顧客マスター　メンテナンス"
        mMenu_Data(1, 9).strMenu_Exec = "test86.exe"
        mMenu_Data(1, 9).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(1, 9).intMenu_Level = 0                     'レベル

        mMenu_Data(1, 17).blnMenu_Flag = True                   '17OK
        mMenu_Data(1, 17).strMenu_Name = "仕入マスター　メンテナンス"
        mMenu_Data(1, 17).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(1, 17).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(1, 17).intMenu_Level = 0                     'レベル

        mMenu_Data(2, 0).blnMenu_Flag = True                      '1OK
        mMenu_Data(2, 0).strMenu_Name = "仕入処理"
        mMenu_Data(2, 0).strMenu_Exec = ""
        mMenu_Data(2, 0).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(2, 0).intMenu_Level = 0                     'レベル

        mMenu_Data(2, 1).blnMenu_Flag = True                      '1OK
        mMenu_Data(2, 1).strMenu_Name = "仕入準備処理"
        mMenu_Data(2, 1).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(2, 1).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(2, 1).intMenu_Level = 0                     'レベル

        mMenu_Data(2, 3).blnMenu_Flag = True                      '3OK
        mMenu_Data(2, 3).strMenu_Name = "仕入入力処理"
        mMenu_Data(2, 3).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(2, 3).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(2, 3).intMenu_Level = 0                     'レベル

        mMenu_Data(2, 10).blnMenu_Flag = True                     '10OK
        mMenu_Data(2, 10).strMenu_Name = "仕入返品処理"
        mMenu_Data(2, 10).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(2, 10).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(2, 10).intMenu_Level = 0                     'レベル

        mMenu_Data(2, 20).blnMenu_Flag = True                      '20OK
        mMenu_Data(2, 20).strMenu_Name = "仕入特殊処理"
        mMenu_Data(2, 20).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(2, 20).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(2, 20).intMenu_Level = 0                     'レベル

        mMenu_Data(14, 0).blnMenu_Flag = True
        mMenu_Data(14, 0).strMenu_Name = "売上処理"
        mMenu_Data(14, 0).strMenu_Exec = ""
        mMenu_Data(14, 0).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(14, 0).intMenu_Level = 0                     'レベル

        mMenu_Data(14, 17).blnMenu_Flag = True
        mMenu_Data(14, 17).strMenu_Name = "売上準備処理"
        mMenu_Data(14, 17).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(14, 17).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(14, 17).intMenu_Level = 0                     'レベル

        mMenu_Data(14, 16).blnMenu_Flag = True
        mMenu_Data(14, 16).strMenu_Name = "売上入力処理"
        mMenu_Data(14, 16).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(14, 16).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(14, 16).intMenu_Level = 0                     'レベル


        mMenu_Data(14, 18).blnMenu_Flag = True
        mMenu_Data(14, 18).strMenu_Name = "売上返品処理"
        mMenu_Data(14, 18).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(14, 18).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(14, 18).intMenu_Level = 0                     'レベル

        mMenu_Data(14, 19).blnMenu_Flag = True
        mMenu_Data(14, 19).strMenu_Name = "売上特殊処理"
        mMenu_Data(14, 19).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(14, 19).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(14, 19).intMenu_Level = 0                     'レベル

        mMenu_Data(24, 0).blnMenu_Flag = True
        mMenu_Data(24, 0).strMenu_Name = "特殊処理"
        mMenu_Data(24, 0).strMenu_Exec = ""
        mMenu_Data(24, 0).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(24, 0).intMenu_Level = 0                     'レベル

        mMenu_Data(24, 1).blnMenu_Flag = True
        mMenu_Data(24, 1).strMenu_Name = "特殊準備処理"
        mMenu_Data(24, 1).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(24, 1).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(24, 1).intMenu_Level = 0                     'レベル

        mMenu_Data(24, 2).blnMenu_Flag = True
        mMenu_Data(24, 2).strMenu_Name = "特殊入力処理"
        mMenu_Data(24, 2).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(24, 2).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(24, 2).intMenu_Level = 0                     'レベル

        mMenu_Data(24, 3).blnMenu_Flag = True
        mMenu_Data(24, 3).strMenu_Name = "特殊返品処理"
        mMenu_Data(24, 3).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(24, 3).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(24, 3).intMenu_Level = 0                     'レベル

        mMenu_Data(24, 4).blnMenu_Flag = True
        mMenu_Data(24, 4).strMenu_Name = "特殊特殊処理"
        mMenu_Data(24, 4).strMenu_Exec = "testfkeypanel86.exe"
        mMenu_Data(24, 4).intMenu_Pass = 0                    '暗証番号
        mMenu_Data(24, 4).intMenu_Level = 0                     'レベル

    End Sub

    ''' <summary>
    ''' Rebuilds the tree from mMenu_Data so it shows exactly the cells that are flagged for the
    ''' current operator.
    ''' </summary>
    Private Sub subTreeView_Data_Set()
        Dim intTagNO As Integer = 0
        Dim intMenuNO As Integer = 0
        Dim intTagIndex As Integer = 0
        Dim strKey As String = ""
        Dim intTag As Integer = 0

        TreeView1.Nodes.Clear()

        ' Only groups with a flagged tab label get a node, so node positions and group numbers can
        ' differ. intTagIndex counts the nodes added so that child items go under the right one.
        For intTagNO = 1 To 24
            If mMenu_Data(intTagNO, 0).blnMenu_Flag = True Then
                ' The node shows the group number, so group 14 appears as "F14 " although it is
                ' reached with F2 on the back page.
                TreeView1.Nodes.Add("F" & Format(intTagNO, "0# ") & mMenu_Data(intTagNO, 0).strMenu_Name)     'タグ　ノード

                For intMenuNO = 1 To 24
                    If mMenu_Data(intTagNO, intMenuNO).blnMenu_Flag = True Then
                        strKey = Format(intMenuNO, "0# ") & mMenu_Data(intTagNO, intMenuNO).strMenu_Name
                        ' The Tag packs group and item together; for example group 14 item 3 gives
                        ' 1403, which TreeView1_AfterSelect splits back with division and Mod 100.
                        ' Group nodes get no Tag.
                        intTag = (intTagNO * 100) + intMenuNO
                        TreeView1.Nodes(intTagIndex).Nodes.Add(strKey).Tag = intTag
                    End If
                Next
                intTagIndex = intTagIndex + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' The flag is kept in step with the tree's visibility, so Ctrl and the tree button alternate
    ''' between showing and hiding it.
    ''' </summary>
    Private Sub subTreeView_Disp()
        If blntreeView = False Then
            btnTree.Text = "メニューツリー終了(Ctrl)"
            TreeView1.Visible = True
            blntreeView = True
        Else
            btnTree.Text = "メニューツリー表示(Ctrl)"
            TreeView1.Visible = False
            blntreeView = False
        End If
        Exit Sub

    End Sub


    ''' <summary>
    ''' Draws the 12 tabs of one page and opens the lowest-numbered group on that page that has a
    ''' tab label.
    ''' </summary>
    Private Sub subMenu_Tag_Text_Set(ByVal blnfront As Boolean)
        Dim I As Integer = 0
        Dim intTagNO As Integer = 0
        Dim intDisp As Integer = 0

        intTagNO = 0
        For I = 1 To 12
            If blnfront Then
                intDisp = I
            Else
                intDisp = I + 12
            End If
            With cntbtnTagArray(I)

                If mMenu_Data(intDisp, 0).blnMenu_Flag = True Then
                    .BackColor = Color.DarkGray
                    .FlatStyle = FlatStyle.Standard
                    ' Format(I, "## ") gives, for example, "3 " for tab 3, so the caption starts
                    ' with the key that selects the tab on either page.
                    .Text = "F" & Format(I, "## ") & mMenu_Data(intDisp, 0).strMenu_Name
                    ' intTagNO only marks that a group has been opened. If no group on the page
                    ' has a label, intDispTagNO keeps its previous value.
                    If intTagNO = 0 Then
                        intDispTagNO = intDisp
                        Call subMenu_TagItem_Disp(intDisp)
                        intTagNO = intDisp
                    End If
                Else
                    .BackColor = Color.LightGray
                    .FlatStyle = FlatStyle.Flat
                    .Text = ""
                    .FlatAppearance.MouseOverBackColor = Color.Silver
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Highlights the tab for group intTag and draws that group's 24 items. The tab index is
    ''' intTag, or intTag minus 12 for a back-page group; for example 15 gives tab 3.
    ''' </summary>
    Private Sub subMenu_TagItem_Disp(ByVal intTag As Integer)
        Dim I As Integer = 0
        Dim intDispNO As Integer = 0
        Dim intTagNO As Integer = 0
        intDispNO = intTag
        If intTag > 12 Then
            intDispNO = intTag - 12                     '後グループ　指定あり？
        End If
        '==タグボタン　選択状態に変更（または　全てを未選択状態に戻す===================
        For I = 1 To 12
            intTagNO = I
            ' Unselected tabs are coloured from the page in blnFrontMenu, so the tab colours only
            ' match when that flag agrees with intTag.
            If blnFrontMenu = False Then
                intTagNO = intTagNO + 12
            End If
            With cntbtnTagArray(I)
                If I = intDispNO Then
                    .BackColor = Color.Silver
                    .ForeColor = Color.Red
                    .Focus()
                Else
                    If mMenu_Data(intTagNO, 0).blnMenu_Flag = True Then
                        .BackColor = Color.DarkGray
                        .ForeColor = Color.Black
                    Else
                        .ForeColor = Color.Black
                        .BackColor = Color.LightGray
                    End If
                End If
            End With
        Next

        cntbtnTagArray(intDispNO).Focus()

        For I = 1 To 24
            With cntbtnItemArray(I)
                If mMenu_Data(intTag, I).blnMenu_Flag = True Then
                    .BackColor = Color.Silver
                    .FlatStyle = FlatStyle.Standard
                    ' Captions read like "(03) name", and the number shown is the one that can be
                    ' typed into NnsTextBox1.
                    .Text = "(" & Format(I, "0#") & ") " & mMenu_Data(intTag, I).strMenu_Name
                Else
                    .BackColor = Color.Gainsboro
                    .FlatStyle = FlatStyle.Flat
                    .Text = ""
                    .FlatAppearance.MouseOverBackColor = Color.LightGray

                End If
            End With
        Next
        ' Focus ends in the number box, so Enter there runs a typed item.
        NnsTextBox1.Focus()
    End Sub


#End Region


#Region "イベント　トレッピング"
    Private Sub btnTree_Click(sender As Object, e As EventArgs) Handles btnTree.Click
        'メニュー選択画面の表示/終了
        subTreeView_Disp()
    End Sub


    ''' <summary>
    ''' The button's Tag is used as its position 1 to 12. On the back page 12 is added to it to get
    ''' the group number.
    ''' </summary>
    Private Sub subTabButton_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim intTag As Integer = 0
        If CType(sender, Button).Enabled = True Then
            If blnFrontMenu = True Then
                intTag = CType(sender, Button).Tag
            Else
                intTag = CInt(CType(sender, Button).Tag) + 12
            End If
            intDispTagNO = intTag
            Call subMenu_TagItem_Disp(intDispTagNO)         ' 前後画面選択
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' The Tag is taken as the item number, which is looked up in the group held by intDispTagNO.
    ''' </summary>
    Private Sub subItemButton_click(ByVal sender As Object, ByVal e As EventArgs)
        Call subMenu_Item_Exec(CType(sender, Button).Tag)
        NnsTextBox1.Focus()

        Exit Sub
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        'ツリービュー選択済みノード
        Dim intTag As Integer = 0
        Dim intMenuNO As Integer = 0

        ' Group nodes carry no Tag, which converts to 0, so selecting a group node runs nothing
        ' and only redraws the screen.
        intTag = TreeView1.SelectedNode.Tag
        intDispTagBAK = intDispTagNO
        If intTag Then
            ' For example, 1403 gives group 14 and item 3.
            intDispTagNO = Fix(intTag / 100)        '100で割って整数部を取り出し　タグＮｏに
            intMenuNO = intTag Mod 100              '100で割った残り数　　　　　　メニューＮｏに
            Call subMenu_Item_Exec(intMenuNO)       '実行メニュー　処理呼び出し
        End If
        ' subMenu_Item_Exec reads the item from intDispTagNO, so that field is borrowed for the
        ' tree selection and then set back. A form's return has already redrawn the buttons for
        ' the borrowed group, so they are redrawn for the restored one.
        intDispTagNO = intDispTagBAK                '画面表示メモリーを元に戻す・・・・画面更新の為
        Call subMenu_TagItem_Disp(intDispTagNO)
        NnsTextBox1.Focus()

    End Sub

    ''' <summary>
    ''' A typed item number runs the matching item of the group on screen. Numbers outside 1 to 24
    ''' are ignored, and the box is cleared either way.
    ''' </summary>
    Private Sub NnsTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles NnsTextBox1.KeyDown
        Dim intNO As Integer = 0
        If e.KeyCode = Keys.Enter And NnsTextBox1.Text.Length <> 0 Then
            ' The text is converted implicitly to Integer before the range check.
            intNO = NnsTextBox1.Text
            If intNO > 0 And intNO < 25 Then
                Call subMenu_Item_Exec(intNO)
            End If
            NnsTextBox1.Text = ""
        End If
        NnsTextBox1.Focus()
    End Sub

#End Region

    'パスワードチェック用　内部呼び出し関数 ========================================
    Private Function fncPassword_input() As Integer

        ' Returns whatever number the dialog holds after it closes. The caller compares it with
        ' the item password, and an item password of 0 never opens this dialog.
        gobjPassWord.ShowDialog()
        Return gobjPassWord.mintPassWord
    End Function

    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the menu definition into mReadData, keeping only rows whose first field equals
    ''' gintIniメニュー番号. If the file is missing it shows a message and closes the form, and
    ''' frmMENU_Shown detects this with IsDisposed.
    ''' </summary>
    Private Sub subMenu_Ini_Read_Syori()
        Dim strReadFileName As String = strMenuIniFile

        Dim strLine As String
        Dim i As Integer = 0
        Dim strWk() As String

        intMaxFile_Item = 0

        ' Field layout per line: 0 menu number, 1 group, 2 item, 3 name, 4 exec string, 5 password
        ' (empty gives 0), 6 exec level, 7 read level. Blank lines and lines starting with "#" are
        ' skipped. Fields beyond 7 are ignored.
        If My.Computer.FileSystem.FileExists(strReadFileName) Then
            Dim cReader As New System.IO.StreamReader(strReadFileName, System.Text.Encoding.Default)
            Do While cReader.Peek() <> -1
                strLine = cReader.ReadLine()

                strWk = Split(strLine, ",")
                ' The line is split before the blank check. Split of an empty line still returns
                ' one element, so strWk(0) always exists here.
                If strLine.Trim = "" OrElse Mid$(strWk(0), 1, 1) = "#" Then      '空行・コメント行
                Else
                    If CInt(strWk(0)) <> gintIniメニュー番号 Then
                        '指定されたメニュー番号以外は何もしない
                    Else
                        ' Grows the array by one element for each kept row;
                        ' mReadData(intMaxFile_Item) is the row being filled.
                        ReDim Preserve mReadData(intMaxFile_Item)

                        ' Fields are assigned only up to the line's last element, so a short line
                        ' leaves its later fields at 0 or Nothing.
                        For i = 0 To strWk.GetUpperBound(0)
                            With mReadData(intMaxFile_Item)
                                Select Case i
                                    Case 0
                                        .intMenuNo = CInt(strWk(i))
                                    Case 1
                                        .intTagNo = CInt(strWk(i))
                                    Case 2
                                        .intItemNO = CInt(strWk(i))
                                    Case 3
                                        .strName = strWk(i)
                                    Case 4
                                        .strExEC = strWk(i)
                                    Case 5
                                        If strWk(i) = Nothing Then
                                            .intPass = 0
                                        Else
                                            .intPass = CInt(strWk(i))
                                        End If
                                    Case 6
                                        .intExEcLevel = CInt(strWk(i))
                                    Case 7
                                        .intReadLevel = CInt(strWk(i))
                                End Select
                            End With
                        Next
                        intMaxFile_Item = intMaxFile_Item + 1
                    End If
                End If
            Loop
            cReader.Close()

        Else
            MessageBox.Show("ＭＥＮＵ定義ファイルが存在しません。実行をキャンセルします。", "確認")
            ' Closing from inside the Shown handler disposes the form but returns here, and the
            ' caller then stops its start-up.
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Turns the kept rows into mMenu_Data for the current terminal and operator levels, and takes
    ''' header lines and settings from group-0 rows. It runs at start-up, after every operator
    ''' change and after every return through SubMenu_Reset, and each run ends with a log purge.
    ''' </summary>
    Private Sub submReadData_To_mMenuData()
        Dim I As Integer = 0
        Dim intTagNO As Integer = 0
        Dim intItemNO As Integer = 0
        Dim intReadLevel As Integer = 0

        For I = 0 To intMaxFile_Item - 1
            intTagNO = mReadData(I).intTagNo
            intItemNO = mReadData(I).intItemNO
            intReadLevel = mReadData(I).intReadLevel

            ' Rows with group 0 never reach mMenu_Data. They fill header slots 0 to 2 or the level
            ' and menu fields.
            If intTagNO = 0 Then                    '特殊タグ？
                With mReadData(I)                       '各項目　代入
                    Select Case intItemNO
                        Case 0
                            CntHeadPanelMenu.mcntHP_NAME(0) = mReadData(I).strName  '１行目　会社？
                        Case 1
                            CntHeadPanelMenu.mcntHP_NAME(1) = mReadData(I).strName  '２行目　店舗？
                        Case 2
                            ' Item 2 shows the version text instead of the row's own name.
                            CntHeadPanelMenu.mcntHP_NAME(2) = gstrVER           '3行目 PG名-version
                        Case 3

                        Case 4

                        Case 5

                        Case 6

                        Case 7
                            ' Items 7, 8 and 9 take their value from the password field of the
                            ' row.
                            intLoad_Menu = mReadData(I).intPass
                        Case 8
                            intExec_Level = mReadData(I).intPass
                        Case 9
                            intLoad_Level = mReadData(I).intPass
                    End Select
                End With
            Else
                With mMenu_Data(intTagNO, intItemNO)
                    ' The flag is cleared first, so a rebuild for a new operator hides cells the
                    ' new level may not read. The other fields keep their old values but are never
                    ' drawn without the flag.
                    .blnMenu_Flag = False
                    ' A row is shown when its read level is at least both the terminal level and
                    ' the operator level; for example terminal 3 and operator 5 show read level 5
                    ' or more and hide 4.
                    If intReadLevel >= gintIni端末Level And intReadLevel >= gintIni担当Level Then
                        .blnMenu_Flag = True
                        .strMenu_Name = mReadData(I).strName.TrimEnd
                        .strMenu_Exec = mReadData(I).strExEC
                        .intMenu_Pass = mReadData(I).intPass
                        .intMenu_Level = gobjPassWord.mintPassWord
                        If intTagNO > 12 Then
                            blnFrontOnly = False
                        End If
                    End If
                End With

            End If
        Next
        ' The exec field of the first loaded row gives the log retention in days. No row, or an
        ' empty or missing field, means 365, and text Val cannot read gives 0.
        If intMaxFile_Item = 0 OrElse Trim(mReadData(0).strExEC) = Nothing Then
            gintLogDelete = 365
        Else
            gintLogDelete = Val(mReadData(0).strExEC.Trim)
        End If
        ' Because this method runs on every rebuild, the purge is repeated after each operator
        ' change or return from a program.
        SubLogdelete_syori()

    End Sub
    ''' <summary>
    ''' Deletes files in the log folder named "&lt;yyyyMMdd&gt;_&lt;log name&gt;" whose date is more
    ''' than gintLogDelete days before today.
    ''' </summary>
    Private Sub SubLogdelete_syori()

        Dim LogFolder As String
        Dim LOG_FileName As String
        Dim strlogFile As String
        Dim DeleteDay As Integer
        Dim DateFile As Integer
        '強制削除
        LogFolder = gstrIniLOG_PATH
        ' Backslashes are stripped from the configured log name so that it matches the part of the
        ' file name after the underscore.
        LOG_FileName = Replace(gstrIniLOG, "\", "")
        ' Today minus the retention, as a yyyyMMdd number, so plain numeric comparison orders the
        ' dates. A retention of 0 deletes every file dated before today.
        DeleteDay = Format(Now.AddDays(gintLogDelete * (-1)), "yyyyMMdd")

        For Each strlogFile In System.IO.Directory.GetFiles(LogFolder, "*_" & LOG_FileName)
            ' ただし、サブフォルダ内のファイルは対象外
            DateFile = CInt(Replace(Replace(Replace(strlogFile, LogFolder, ""), "\", ""), "_" & LOG_FileName, ""))
            ' The date is what remains after removing the folder, backslashes and the "_<log
            ' name>" suffix. It must be all digits, because CInt is applied to it directly.
            If DateFile < DeleteDay Then
                System.IO.File.Delete(strlogFile)
            End If

        Next
    End Sub

#Region "クリックイベント処理"
    ''' <summary>
    ''' Light blue on hover only for tabs that have a label on the current page; empty tabs keep
    ''' their flat look.
    ''' </summary>
    Private Sub subTagBtnMouseIN(ByVal sender As Object, ByVal e As EventArgs)
        Dim intTagNO As Integer
        intTagNO = CType(sender, Button).Tag       'タグ　Ｎｏ
        If blnFrontMenu = False Then
            intTagNO = intTagNO + 12                '後グループ
        End If

        If mMenu_Data(intTagNO, 0).blnMenu_Flag = True Then
            CType(sender, Button).BackColor = System.Drawing.Color.LightBlue
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Restores Silver on the selected tab and DarkGray on the others. intDispTagNO is turned back
    ''' into a tab position by subtracting 12 on the back page.
    ''' </summary>
    Private Sub subTagBtnMouseOut(ByVal sender As Object, ByVal e As EventArgs)
        Dim intTagNO As Integer
        Dim intDispNO As Integer = 0
        intTagNO = CType(sender, Button).Tag       'タグ　Ｎｏ
        If blnFrontMenu = False Then
            intTagNO = intTagNO + 12                '後グループ
        End If

        If mMenu_Data(intTagNO, 0).blnMenu_Flag = True Then
            intDispNO = intDispTagNO
            If blnFrontMenu = False Then
                intDispNO = intDispTagNO - 12
            End If
            If CInt(CType(sender, Button).Tag) = intDispNO Then
                CType(sender, Button).BackColor = System.Drawing.Color.Silver
            Else
                CType(sender, Button).BackColor = System.Drawing.Color.DarkGray
            End If
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Item hover uses the group on screen and the button's Tag as the item number. Empty items
    ''' stay unchanged.
    ''' </summary>
    Private Sub subItembtnMouseIN(ByVal sender As Object, ByVal e As EventArgs)
        Dim intTagNO As Integer
        Dim intItemNO As Integer
        intTagNO = intDispTagNO                 'タグ　Ｎｏ
        intItemNO = CType(sender, Button).Tag       '　Ｎｏ

        If mMenu_Data(intTagNO, intItemNO).blnMenu_Flag = True Then
            With CType(sender, Button)
                .BackColor = System.Drawing.Color.LightCyan
                .ForeColor = Color.OrangeRed
            End With
        End If

        Exit Sub
    End Sub
    Private Sub subItemBtnMouseOut(ByVal sender As Object, ByVal e As EventArgs)
        Dim intTagNO As Integer
        Dim intItemNO As Integer
        intTagNO = intDispTagNO                 'タグ　Ｎｏ
        intItemNO = CType(sender, Button).Tag       ' Ｎｏ

        If mMenu_Data(intTagNO, intItemNO).blnMenu_Flag = True Then
            With CType(sender, Button)
                .BackColor = System.Drawing.Color.Silver
                .ForeColor = Color.Black
            End With
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Hover highlight for the tree button, set back to Gainsboro on leave.
    ''' </summary>
    Private Sub btnTree_MouseEnter1(sender As Object, e As EventArgs) Handles btnTree.MouseEnter
        With CType(sender, Button)
            .BackColor = System.Drawing.Color.LightCoral
        End With
    End Sub
    Private Sub btnTree_MouseLeave1(sender As Object, e As EventArgs) Handles btnTree.MouseLeave
        With CType(sender, Button)
            .BackColor = System.Drawing.Color.Gainsboro
        End With
    End Sub
    ''' <summary>
    ''' Hover highlight for the exit button, set back to DarkGray on leave.
    ''' </summary>
    Private Sub btnEnd_MouseEnter1(sender As Object, e As EventArgs) Handles btnEnd.MouseEnter
        With CType(sender, Button)
            .BackColor = System.Drawing.Color.Orange
        End With
    End Sub
    Private Sub btnEnd_MouseLeave1(sender As Object, e As EventArgs) Handles btnEnd.MouseLeave
        With CType(sender, Button)
            .BackColor = System.Drawing.Color.DarkGray
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Overwrites the last-run XML file with the menu name, exec string, status and the current
    ''' time in the culture's full date and time pattern. It then shows name and time on the labels,
    ''' and Refresh repaints them at once instead of at the next paint message.
    ''' </summary>
    Private Sub ExecMenuFileWrite(ByVal strMenuName As String, ByVal strMenuFile As String, ByVal strExecSt As String)
        With cls
            ' False truncates any old file. Shift_JIS matches what ExecMenuFileRead expects.
            Dim sw As New System.IO.StreamWriter(XmlExecFile, False, Shift_JIS)
            .XmlExecMenu = strMenuName
            .XmlExecFile = strMenuFile
            .XmlExecDate = System.DateTime.Now.ToString("F")
            .XmlExecSt = strExecSt
            serializer.Serialize(sw, cls)
            sw.Close()
            Me.lblMenu.Text = .XmlExecMenu
            Me.lblDate.Text = .XmlExecDate
            Me.lblMenu.Refresh()
            Me.lblDate.Refresh()
        End With
    End Sub

    Private Sub ExecMenuFileRead()
        ' Before the first run there is no file yet: ExecMenuFileWrite makes it.
        If Not My.Computer.FileSystem.FileExists(XmlExecFile) Then Exit Sub
        Dim sr As New System.IO.StreamReader(XmlExecFile, Shift_JIS)
        With Me
            ' Deserialize returns Object, which is converted to the XmlData structure on
            ' assignment.
            .cls = serializer.Deserialize(sr)
            Me.lblMenu.Text = cls.XmlExecMenu
            Me.lblDate.Text = cls.XmlExecDate
            Me.lblMenu.Refresh()
            Me.lblDate.Refresh()
            sr.Close()
        End With
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub btntag06_Click(sender As Object, e As EventArgs) Handles btntag06.Click

    End Sub


#Region "担当者チェック"

    ''' <summary>
    ''' Fills header slots 8 and 9. In normal mode they get the stored operator code and its name
    ''' from the lookup. In forced mode (gintIni担当初期化 = 1) they get 0 and a blank, so
    ''' subTanto_Change can require a choice.
    ''' </summary>
    Private Sub subtanto_Get()
        Dim lngTanto As Long = 0
        Dim blnOK As Boolean = False

        If gintIni担当初期化 = 0 Then
            CntHeadPanelMenu.mcntHP_NAME(8) = Format(glngIni担当者, "####0")
            ' The code is read back from the formatted slot, so the text is converted to Long.
            lngTanto = CntHeadPanelMenu.mcntHP_NAME(8)      '入力要求の際に設定する
            gobjTanto.mintKAISYA = gintIni会社
            gobjTanto.mlngCD = lngTanto                        '取り出し
            blnOK = gobjTanto.fncTANTO_Check                   'パスワードチェック
            If blnOK = True Then                               'データ書き込み
                CntHeadPanelMenu.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name
            Else
                CntHeadPanelMenu.mcntHP_NAME(9) = "担当者未登録"
            End If
        Else
            CntHeadPanelMenu.mcntHP_NAME(8) = Format(0, "####0")
            CntHeadPanelMenu.mcntHP_NAME(9) = " "
            CntHeadPanelMenu.mcntHP_Disp()
        End If

    End Sub

    ''' <summary>
    ''' Opens the master search dialog for master kind 14 with both filters cleared, then checks the
    ''' chosen code. In forced mode, with no operator accepted yet, cancelling closes the menu.
    ''' </summary>
    Private Sub subTanto_Change()
        With gFrmMs_Get
            '# 20130105--><
            .mblnInCond1_Flag = False          '抽出条件　区分　入力チェック＆セット
            .mstrInCond1_Name = ""
            .mlngInCond1_From = 0
            .mlngInCond1_To = 0
            .mblnInCond2_Flag = False          '抽出条件　区分　入力チェック＆セット
            .mstrInCond2_Name = ""
            .mlngInCond2_From = 0
            .mlngInCond2_To = 0
            '#<--20130105

            .mintIn処理店舗 = gintIni店舗
            .mintInMaster = 14
            .mintInKaisya = gintIni会社
            .ShowDialog()
            ' mblnOutFlag False means nothing was picked. Slot 8 still being 0 means no operator
            ' has been accepted yet.
            If .mblnOutFlag = False And gintIni担当初期化 = 1 And CInt(CntHeadPanelMenu.mcntHP_NAME(8)) = 0 Then
                MsgBox("担当者入力なき為、メニューを終了します。")
                Close()
            ElseIf .mblnOutFlag = True Then
                Call subTanto_Chk(.mlngOutCD)                     'マスター検索後のチェック
            End If
        End With
    End Sub

    ''' <summary>
    ''' Accepts a code that the lookup recognises, asking for that operator's password first unless
    ''' it is 0. A code the lookup rejects is dropped without a message.
    ''' </summary>
    Private Sub subTanto_Chk(ByVal lngTanto As Long)
        Dim blnOK As Boolean = False

        gobjTanto.mintKAISYA = gintIni会社
        gobjTanto.mlngCD = lngTanto                         '取り出し
        blnOK = gobjTanto.fncTANTO_Check                    'パスワードチェック
        If blnOK = True Then
            'パスワード不要の場合
            If gobjTanto.mintPassWord = 0 Then
                Call subTANTO_OK(lngTanto)
            Else
                '入力要求 -----------------------------------------------
                gobjPassWord.ShowDialog()                           '２．パスワード入力
                If gobjTanto.mintPassWord = gobjPassWord.mintPassWord Then
                    Call subTANTO_OK(lngTanto)
                Else
                    MsgBox("パスワードが違います。担当者入力できません")
                    ' In forced mode with no accepted operator, a wrong password reopens the
                    ' selector, which can close the menu. The two methods call each other until an
                    ' operator is accepted or the dialog is cancelled.
                    If gintIni担当初期化 = 1 And CInt(CntHeadPanelMenu.mcntHP_NAME(8)) = 0 Then
                        Call subTanto_Change()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes lngTanto the current operator: header, globals and the settings XML are updated, then
    ''' the menu is rebuilt for the new level and the front page is shown.
    ''' </summary>
    Private Sub subTANTO_OK(ByVal lngTanto As Long)
        CntHeadPanelMenu.mcntHP_NAME(8) = Format(lngTanto, "####0") '取り出し
        CntHeadPanelMenu.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name
        glngIni担当者 = lngTanto                           'データ書き込み
        ' The operator level changes which rows submReadData_To_mMenuData keeps visible.
        gintIni担当Level = gobjTanto.mintLevel
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "####0")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        ' Saved to the settings file because SubMenu_Reset reads the operator back from it after
        ' every modal launch.
        gobjCommDB.subXML初期設定_WRITE()          'INIファイル更新
        CntHeadPanelMenu.mcntHP_Disp()

        submReadData_To_mMenuData()         '構造体作成
        subTreeView_Data_Set()
        blnFrontMenu = True                                     '前グループ表示　フラグセット
        Call subMenu_Tag_Text_Set(blnFrontMenu)                 'タグボタン表示　前処理文字表示

    End Sub

#End Region

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Visible = False
    End Sub

    Private Sub CntHeadPanelMenu_Load(sender As Object, e As EventArgs) Handles CntHeadPanelMenu.Load

    End Sub

    ''' <summary>
    ''' Adds the first word of each non-comment line of QuickStart.ini, upper-cased, to
    ''' mQuickStartList, then refreshes the last-run labels.
    ''' </summary>
    Private Sub subLoadQuickStart()

        Dim fn As String
        Dim strLine As String

        fn = "INI/端末設定/QuickStart.ini"

        If My.Computer.FileSystem.FileExists(fn) Then
            Using sr As New System.IO.StreamReader(fn, System.Text.Encoding.Default)
                Do While sr.Peek() <> -1
                    strLine = sr.ReadLine()
                    If 0 < strLine.Length Then
                        If strLine.Substring(0, 1) <> "#" Then
                            ' Only the text before the first space counts, so a line may carry
                            ' notes after the file name.
                            Dim s() As String = strLine.Split(" ")
                            mQuickStartList.Add(s(0).ToUpper)
                        End If
                    End If
                Loop
                sr.Close()
            End Using
        End If

        'メニュー情報セット　XMLから
        ExecMenuFileRead()

    End Sub

    ''' <summary>
    ''' Runs item intI of the group on screen. Items with a password ask for it first. An existing
    ''' file is loaded as an assembly. If a matching form type is found and the quick-start list or
    ''' CheckConstructor allows it, the form is created in this process; otherwise the file is
    ''' started as a separate process. With gintIni複数実行 = 1 the menu does not wait; otherwise it is
    ''' rebuilt once the program ends.
    ''' </summary>
    Private Sub subMenu_Item_Exec(ByVal intI As Integer)

        Dim cl As New Process
        Dim strwk() As String
        Dim I As Integer

        Dim strExecFile As String = ""
        Dim strExecPath As String = ""
        Dim strIF As String
        Dim strExecName As String
        Dim intPass As Integer = 0
        Dim intTAG As Integer = 0
        Dim intIndex As Integer

        '実行ファイル名称のセット
        strExecFile = mMenu_Data(intDispTagNO, intI).strMenu_Exec.Trim
        strExecName = mMenu_Data(intDispTagNO, intI).strMenu_Name.Trim
        intPass = mMenu_Data(intDispTagNO, intI).intMenu_Pass
        intTAG = intDispTagNO
        strIF = ""

        ' Empty cells end here, so a typed number or click for a blank item does nothing.
        If mMenu_Data(intDispTagNO, intI).blnMenu_Flag = False Then
            NnsTextBox1.Focus()
            Exit Sub
        End If

        ' OrElse skips the dialog when the item has no password. A wrong entry runs nothing and
        ' only refreshes the labels and the tree.
        If intPass = 0 OrElse intPass = fncPassword_input() Then      'パスワード無し、またはパスワード一致

            '実行ファイル名の分離–----------------------------------------------------------
            intIndex = strExecFile.IndexOf(" ", 0)              '文字列にスペースがあれば、。。。
            ' For example, "SK0301.EXE /A 1" gives path "SK0301.EXE" and parameters "/A 1". Text
            ' without a space is used whole as the path.
            If intIndex < 0 Then
                strExecPath = strExecFile
            Else                                    'パラメータ　あり　文字列分離
                strExecPath = strExecFile.Substring(0, intIndex) '実行ファイル名取り出し
                strIF = strExecFile.Substring(intIndex + 1, strExecFile.Length - intIndex - 1)      'パラメーター取り出し
            End If

            '実行中処理Menuファイル用　ワーク領域セット（別プロセス起動の場合、元に戻す処理は行わない)

            If My.Computer.FileSystem.FileExists(strExecPath) Then
                Dim asm As System.Reflection.Assembly
                Dim objType As System.Type = Nothing
                Dim strForm As String
                Dim intContType As Integer

                Try
                    ' A file that cannot be loaded as an assembly leaves objType as Nothing, and
                    ' CheckConstructor then returns 0.
                    asm = System.Reflection.Assembly.LoadFrom(strExecPath)
                    ' The form type name is built from the assembly name; for example assembly
                    ' SK0301 gives "SK0301.frmSK0301". GetType returns Nothing when no such type
                    ' exists.
                    strForm = asm.GetName.Name & ".frm" & asm.GetName.Name
                    objType = asm.GetType(strForm)
                Catch ex As Exception
                    intContType = 0
                End Try

                ' Quick-start names skip the constructor check. With the value 99 they fall
                ' through to the parameterless constructor.
                If 0 <= mQuickStartList.IndexOf(strExecPath.ToUpper) Then
                    intContType = 99
                Else
                    ' strIF is passed ByRef, so any "/EXE" text is removed from it here before the
                    ' arguments are used below.
                    intContType = CheckConstructor(objType, strIF)
                End If

                If intContType > 0 Then

                    Dim objForm As Form
                    Dim instance As Object

                    '初期コンストラクタ判定
                    If intContType = 1 Then
                        instance = Activator.CreateInstance(objType, New String() {strIF})
                    ElseIf intContType = 2 Then
                        instance = Activator.CreateInstance(objType, New mclsCommDB() {gobjCommDB})
                    ElseIf intContType = 3 Then
                        instance = Activator.CreateInstance(objType, New Object() {gobjCommDB, strIF})
                    Else
                        instance = Activator.CreateInstance(objType)
                    End If

                    objForm = CType(instance, Form)

                    ' In multi-run mode the form is modeless and the menu moves behind it. The
                    ' menu is not rebuilt afterwards.
                    If gintIni複数実行 = 1 Then
                        objForm.Show()
                        My.Application.DoEvents()
                        Me.SendToBack()
                    Else
                        ' ShowDialog blocks until the form closes. Then the program id is
                        ' restored, and the menu is rebuilt and returned to the group it was
                        ' launched from.
                        objForm.ShowDialog()
                        objForm = Nothing
                        gobjCommDB.mstrPGMID = gstrPGMID
                        gstrExecFile = strExecFile
                        gstrExecName = strExecName
                        gintBacktagNo = intTAG
                        SubMenu_Reset()

                    End If

                    ' The record says success once the form has been shown, or once it has closed
                    ' in modal mode.
                    ExecMenuFileWrite(strExecName, strExecFile, "正常実行")

                Else

                    ' Shell with Wait False returns at once. The menu stays usable and is not
                    ' rebuilt.
                    If gintIni複数実行 = 1 Then
                        Me.TopMost = False
                        Shell(Trim(strExecPath & " " & strIF), AppWinStyle.NormalFocus, False)
                        ExecMenuFileWrite(strExecName, strExecFile, "正常実行")
                    Else

                        ' The menu is disabled while the process runs, and Timer1 minimises it on
                        ' its next tick. Proc_Exit brings it back.
                        Me.Enabled = False
                        Timer1.Enabled = True
                        Me.TopMost = False
                        Me.Refresh()
                        mdgtReShow = New ReShowDelegate(AddressOf ReShowMe)

                        ' Everything after the first token is rejoined with single spaces. This
                        ' reproduces the argument string, less the "/EXE" that CheckConstructor took out.
                        strwk = Split(Trim(strExecPath & " " & strIF), " ")      '実行ファイル設定メモリー分離
                        ' For example, path "SK0301.EXE" with parameters "/A 1" gives FileName
                        ' "SK0301.EXE" and Arguments "/A 1".
                        If strwk.Length > 1 Then      '画面展開方法(引数)　取り出し
                            cl.StartInfo.Arguments = strwk(1)
                            For I = 2 To strwk.Length - 1
                                cl.StartInfo.Arguments = cl.StartInfo.Arguments & " " & strwk(I)
                            Next
                        End If
                        cl.StartInfo.FileName = strwk(0)        '実行ファイル　取り出し
                        ' Exited is raised only with EnableRaisingEvents set. Both are set before the
                        ' start, so a program that ends at once still brings the menu back.
                        cl.EnableRaisingEvents = True
                        AddHandler cl.Exited, AddressOf Proc_Exit
                        cl.Start()
                        ' Saved for ReShowMe, which writes the run record only when the process
                        ' ends.
                        gstrExecFile = strExecFile
                        gstrExecName = strExecName
                        gintBacktagNo = intTAG

                    End If

                End If

            Else
                ' A missing file is recorded as a failed run before the user is told.
                ExecMenuFileWrite(strExecName, strExecFile, "実行失敗")

                MessageBox.Show("該当アプリケーションの実行ファイルが存在しません。実行をキャンセルします。", "確認")

            End If

            ExecMenuFileRead()
        End If

        ' Reached whether or not anything ran, so the labels and the tree are reset even after a
        ' cancelled or wrong password.
        ExecMenuFileRead()
        TreeView1.Visible = False
        blntreeView = False
        btnTree.Text = "メニューツリー表示(Ctrl)"

    End Sub

    ''' <summary>
    ''' Process.Exited arrives on a worker thread, so the form's work is passed to the UI thread
    ''' with Invoke. mdgtReShow was set before the process started.
    ''' </summary>
    Private Sub Proc_Exit(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Invoke(mdgtReShow)
    End Sub

    ''' <summary>
    ''' Undoes the process launch: stops the minimise timer, rebuilds and restores the menu,
    ''' re-enables it, then records the run with the saved name and exec string.
    ''' </summary>
    Private Sub ReShowMe()
        Timer1.Enabled = False
        Call SubMenu_Reset()
        Me.Refresh()
        Activate() ' Set focus to form
        WindowState = FormWindowState.Normal ' Restore if minimised
        Me.Enabled = True
        ExecMenuFileWrite(gstrExecName, gstrExecFile, "正常実行")
    End Sub

    ''' <summary>
    ''' Rebuilds everything a launched program may have changed. It reloads the last-run record and
    ''' the settings XML, takes the operator and level from them, refreshes the header, and rebuilds
    ''' table, tree and tabs.
    ''' </summary>
    Private Sub SubMenu_Reset()
        ExecMenuFileRead()

        ' Settings are read back from the file, so an operator stored there while the program ran
        ' is picked up here.
        gobjCommDB.FncXML初期設定_READ()

        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level

        Call subtanto_Get_sub()
        CntHeadPanelMenu.mcntHP_Disp()                                         '店コード等表示
        submReadData_To_mMenuData()
        subTreeView_Data_Set()
        ' The page shown at the launch stays, so a back-page group comes back under its own tabs.
        Call subMenu_Tag_Text_Set(blnFrontMenu)                     'タグボタン表示　前処理文字表示
        ' subMenu_Tag_Text_Set has just moved to the page's first group, so the group saved before
        ' the launch is put back.
        intDispTagNO = gintBacktagNo
        Call subMenu_TagItem_Disp(intDispTagNO)

        Activate() ' Set focus to form
        WindowState = FormWindowState.Normal ' Restore if minimised
    End Sub
    ''' <summary>
    ''' Minimises the menu once, shortly after a process launch, and stops itself. ReShowMe also
    ''' stops the timer in case the process ends first.
    ''' </summary>
    Private Sub Timer1_Tick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        WindowState = FormWindowState.Minimized
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Same lookup as the normal-mode branch of subtanto_Get, but done unconditionally, so after a
    ''' return the stored operator is shown even in forced mode.
    ''' </summary>
    Private Sub subtanto_Get_sub()

        Dim lngTanto As Long = 0
        Dim blnOK As Boolean = False

        CntHeadPanelMenu.mcntHP_NAME(8) = Format(glngIni担当者, "####0")
        lngTanto = CntHeadPanelMenu.mcntHP_NAME(8)      '入力要求の際に設定する

        gobjTanto.mintKAISYA = gintIni会社
        gobjTanto.mlngCD = lngTanto                        '取り出し
        blnOK = gobjTanto.fncTANTO_Check                   'パスワードチェック
        If blnOK = True Then                               'データ書き込み
            CntHeadPanelMenu.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name
        Else
            CntHeadPanelMenu.mcntHP_NAME(9) = "担当者未登録"
        End If

    End Sub


    ''' <summary>
    ''' Tells subMenu_Item_Exec how to create the form. 0 means start it as a process, 2 means a
    ''' constructor taking mclsCommDB with no parameter text, and 3 means that constructor was found
    ''' and parameter text is present.
    ''' </summary>
    Private Function CheckConstructor(ByVal type As Type, ByRef strArg As String) As Integer
        CheckConstructor = 0

        ' "/EXE" in the arguments, upper or lower case, forces a process launch. strArg is ByRef, so
        ' the caller's argument loses that text.
        If -1 < strArg.ToUpper.IndexOf("/EXE") Then
            strArg = Replace(strArg, "/EXE", "", , , CompareMethod.Text)
            Return 0
        End If

        ' Only a public constructor with exactly one mclsCommDB parameter is looked for. A type
        ' without one, or a missing type, leaves 0, and the program is started as a process.
        If Not (type Is Nothing) Then
            Try
                Dim constructor As ConstructorInfo = type.GetConstructor(New Type() {GetType(mclsCommDB)})
                If Not (constructor Is Nothing) Then
                    CheckConstructor = 2
                    If strArg <> "" Then
                        CheckConstructor = 3
                    End If
                End If
            Catch ex As Exception
            End Try
        End If

    End Function

    'ログファイルの削除
    Private Sub DeleteOldLogFile()
        ' Deletes top-level files in the log folder that match *_MATE.LOG and whose first eight
        ' characters form a date more than one year before today.
        Dim fi As System.IO.FileInfo
        Dim intBeforeDate As Integer
        Dim strF As String
        Dim dtmBefore As Date = Today.AddYears(-1)

        ' yyyyMMdd held as an Integer, so earlier dates compare smaller.
        intBeforeDate = dtmBefore.ToString("yyyyMMdd")

        For Each strF In My.Computer.FileSystem.GetFiles(gstrIniLOG_PATH, FileIO.SearchOption.SearchTopLevelOnly, "*_MATE.LOG")

            fi = My.Computer.FileSystem.GetFileInfo(strF)
            ' Names of eight characters or fewer, or not numeric in their first eight characters,
            ' are left alone.
            If fi.Name.Length > 8 AndAlso IsNumeric(fi.Name.Substring(0, 8)) Then
                If CInt(fi.Name.Substring(0, 8)) < intBeforeDate Then
                    My.Computer.FileSystem.DeleteFile(strF)
                End If
            End If
        Next


    End Sub

End Class
