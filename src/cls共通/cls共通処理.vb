Namespace Global.cls共通

    ''' <summary>
    ''' プログラム共通の変数。gxxIni... は初期設定ファイルの値の写しで、メニューが起動時に代入する。
    ''' </summary>
    Public Module cls共通処理
        ''' <summary>
        ''' A Module's fields are shared by the whole process, so any form that sets them changes
        ''' them for all the others.
        ''' </summary>
        Public gstrVER As String                    'バージョン表示
        Public gstrAPL_PATH As String               '実行フォルダ
        ''' <summary>
        ''' This is the only field here with an initial value. It starts as "", while the other
        ''' strings start as Nothing.
        ''' </summary>
        Public gstrPGMID As String = ""             'プログラムＩＤ
        Public gintSTART_Date As Integer            '開始日付 yyyyMMdd
        Public gintSTART_Time As Integer            '開始時刻 HHmmss
        Public gintLogDelete As Integer             'ログ保存日数

        ''' <summary>
        ''' This group follows the fields of Xml初期設定_type one for one, in the same order, but as
        ''' Integer, Long or Boolean. Whoever copies the settings in has to convert each string.
        ''' </summary>
        Public gintIni会社 As Integer
        Public gintIni店舗 As Integer
        Public gstrIni名称 As String
        Public gintIni端末 As Integer
        Public gstrIni端末名称 As String
        Public glngIni担当者 As Long
        ''' <summary>
        ''' This field, despite its Int prefix, sits in the Ini group at the place of Xml複数起動.
        ''' </summary>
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
        Public gintIniメンテMode As Integer
        ''' <summary>
        ''' This is the Boolean counterpart of the string Xml実行チェック.
        ''' </summary>
        Public gblnIni実行chk As Boolean
        Public gintIniSuperPassWord As Integer
        Public gintIniPrintNo As Integer
        Public gintIni検索 As Integer
        Public gintIni処理店舗 As Integer
        Public gintIni複数実行 As Integer
        Public gintIni担当初期化 As Integer
        Public gintIniメニュー番号 As Integer
    End Module

End Namespace
