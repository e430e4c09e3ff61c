Imports System.IO
Imports System.Xml.Serialization
Imports Npgsql

Namespace Global.clsCommDB

    ''' <summary>
    ''' 共通処理：初期設定ファイル（INI/初期設定.xml）、データベース接続、ログ出力。
    ''' </summary>
    Public Class mclsCommDB

        ''' <summary>
        ''' XmlSerializer maps each public field to a child element of the same name, so renaming or
        ''' retyping a field changes the file format. The tests' Setting reads and writes elements
        ''' such as "Xml担当者" by these names. Every value is a string, and readers convert it
        ''' themselves, as pfc共通開始 does with Val.
        ''' </summary>
        Public Structure Xml初期設定_type
            Public Xml会社 As String
            Public Xml店舗 As String
            Public Xml名称 As String
            Public Xml端末 As String
            Public Xml端末名称 As String
            Public Xml担当者 As String
            Public Xml複数起動 As String
            Public Xmlオラクル As String            'データベース接続文字列
            Public XmlCSV_READ_PATH As String
            Public XmlCSV_READ_PATHLast As String
            Public XmlCSV_READ_Last As String
            Public XmlCSV_WRITE_PATH As String
            Public XmlCSV_WRITE_PATHLast As String
            Public XmlCSV_WRITE_Last As String
            Public XmlEXCEL_PATH As String
            Public XmlPDF_PATH As String
            Public XmlLOG_PATH As String            'ログフォルダ
            Public XmlLOG As String                 'ログファイル名（日付_の後ろ）
            Public Xml端末Level As String
            Public Xml担当Level As String
            Public XmlメンテMode As String
            Public Xml実行チェック As String
            Public XmlSuperPassWord As String
            Public XmlPrintNo As String
            Public Xml検索 As String
            Public Xml処理店舗 As String
            Public Xml複数実行 As String
            Public Xml担当初期化 As String
            Public Xmlメニュー番号 As String
            Public XmlSYS_TYPE As String            '1:利用者別メニュー
            Public XmlUSER_ID As String             '利用者フォルダ名
        End Structure

        Public Xml初期設定 As Xml初期設定_type
        ''' <summary>
        ''' StreamReader and StreamWriter resolve this against the process's current directory, so
        ''' the program must run with its own folder as the current directory. MenuRun does this
        ''' with SetCurrentDirectory.
        ''' </summary>
        Private Const mstrXmlFile As String = "INI/初期設定.xml"     '実行フォルダからの相対パス
        Private mobjSerializer As New XmlSerializer(GetType(Xml初期設定_type))

        Public mstrPATH As String                   '実行フォルダ
        Public mstrPGMID As String
        Public mstrUSER_DIR As String = "USER"      '利用者別フォルダの親フォルダ
        Public gintSYS_TYPE As Integer
        Public gstrUSER_ID As String
        Public mstrLOG_Path As String
        Public mstrMs_Log As String
        Public mcnnMate As NpgsqlConnection
        Public mintSYSDATE As Integer               'yyyyMMdd
        Public mintSYSDATE_Time As Integer          'HHmmss

        ''' <summary>
        ''' Call this first: it fills Xml初期設定 and copies the log folder and name that psbログ出力 needs.
        ''' If the read fails it returns False and leaves all of these fields unset.
        ''' </summary>
        Public Function pfc共通開始(ByVal strPGMID As String) As Boolean
            mstrPGMID = strPGMID
            If FncXML初期設定_READ() = False Then
                Return False
            End If
            mstrLOG_Path = Xml初期設定.XmlLOG_PATH
            mstrMs_Log = Xml初期設定.XmlLOG
            ' Val turns "1" into 1, and an empty or non-numeric value into 0.
            gintSYS_TYPE = Val(Xml初期設定.XmlSYS_TYPE)
            gstrUSER_ID = Xml初期設定.XmlUSER_ID
            Return True
        End Function

        Public Function FncXML初期設定_READ() As Boolean
            Try
                Using sr As New StreamReader(mstrXmlFile)
                    ' Deserialize returns Object, which is converted to the structure on
                    ' assignment. String fields whose elements are missing from the file stay
                    ' Nothing.
                    Xml初期設定 = mobjSerializer.Deserialize(sr)
                End Using
                Return True
            Catch ex As Exception
                ' Any exception, such as a missing file or malformed XML, gives False and keeps
                ' the previous Xml初期設定.
                Return False
            End Try
        End Function

        Public Sub subXML初期設定_WRITE()
            ' The file is overwritten entirely from the in-memory structure. Read it successfully
            ' before writing, so that fields nobody changed are written back with their values.
            Using sw As New StreamWriter(mstrXmlFile, False)
                mobjSerializer.Serialize(sw, Xml初期設定)
            End Using
        End Sub

        ''' <summary>
        ''' Each call makes a new connection. Classes such as mclsTANTO and mfrmMASTER_GET run their
        ''' commands on their own mcnnMate field, so an opened connection has to be placed there
        ''' before they query.
        ''' </summary>
        Public Function pfcDBOpen() As Boolean
            Try
                mcnnMate = New NpgsqlConnection(Xml初期設定.Xmlオラクル)
                mcnnMate.Open()
                Return True
            Catch ex As Exception
                ' A bad connection string or an unreachable server gives False. mcnnMate may then
                ' hold a connection that never opened.
                Return False
            End Try
        End Function

        Public Sub pfcGetSysdate()
            ' The date and time come from the database server's clock, not the PC's, and mcnnMate
            ' must already be open. A SELECT with no FROM always returns exactly one row.
            Using cmd As New NpgsqlCommand("SELECT to_char(now(), 'YYYYMMDD'), to_char(now(), 'HH24MISS')", mcnnMate)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    dr.Read()
                    mintSYSDATE = CInt(dr.GetString(0))
                    ' to_char pads the time with zeros, but CInt drops the leading zero: "093005"
                    ' becomes 93005.
                    mintSYSDATE_Time = CInt(dr.GetString(1))
                End Using
            End Using
        End Sub

        ''' <summary>その日のログファイル（LOG_PATH フォルダの yyyyMMdd_LOG）に時刻付きで1行追加する。</summary>
        Public Sub psbログ出力(ByVal strMsg As String)
            ' This file name uses the PC clock, not mintSYSDATE. With XmlLOG "menu.txt" the file
            ' is "<yyyyMMdd>_menu.txt" inside LOG_PATH, so each day gets its own file. The folder
            ' must already exist, because StreamWriter creates files but not folders.
            Dim strFile As String = Path.Combine(mstrLOG_Path, Format(Now, "yyyyMMdd") & "_" & mstrMs_Log)
            ' Append mode creates the day's file on its first line and adds to it after that.
            Using sw As New StreamWriter(strFile, True)
                sw.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & " " & strMsg)
            End Using
        End Sub

    End Class

End Namespace
