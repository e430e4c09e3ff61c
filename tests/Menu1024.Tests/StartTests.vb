Imports System.IO
Imports System.Linq

''' <summary>
''' Each test builds a fresh MenuRun in a Using block, changes settings or the INI and LOG files
''' before Start, and then checks the header, tabs, items, dialogs or files.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Header_shows_menu_file_lines_version_settings_and_operator()
        Using run As New MenuRun
            run.Start()
            ' The header runs through the menu file lines and the version, then label and value
            ' pairs for store, terminal and operator, so the operator name is the tenth entry.
            Assert.Equal({"サンプル商事株式会社", "本店　事務所端末", "Ver 1.0.0.0", "店舗番号:", "101", "端末番号:", "3", "担当者:", "1", "山田　太郎"}, run.Head)
        End Using
    End Sub

    <Fact>
    Public Sub Operator_missing_from_the_table_shows_unregistered()
        Using run As New MenuRun
            run.Setting("Xml担当者", "99")
            run.Start()
            ' Skip(8) drops the first eight header entries and leaves the operator code with the
            ' text shown in place of a name.
            Assert.Equal({"99", "担当者未登録"}, run.Head.Skip(8))
        End Using
    End Sub

    <Fact>
    Public Sub Tabs_show_front_groups_and_first_group_items_by_read_level()
        Using run As New MenuRun
            run.Start()
            ' Unused tab slots hold an empty string, so Take(4) checks that nothing follows the
            ' three front groups.
            Assert.Equal({"F1 メンテナンス", "F2 仕入処理", "F3 管理資料", ""}, run.Tabs.Take(4))
            Assert.Equal("(01) 担当者マスター　メンテナンス", run.Items(0))
            Assert.Equal("(09) 管理者メンテナンス", run.Items(8))
            ' Slot 7 is blank while slot 8 holds item 09, so an item's slot is its number minus
            ' one rather than its place among the visible items.
            Assert.Equal("", run.Items(7))
        End Using
        ' Read level 3 is below terminal level 5: the item and the whole group 3 are hidden.
        Using run As New MenuRun
            run.Setting("Xml端末Level", "5")
            run.Start()
            Assert.Equal({"F1 メンテナンス", "F2 仕入処理", ""}, run.Tabs.Take(3))
            ' Slot 8 held item 09 at the default level.
            Assert.Equal("", run.Items(8))
        End Using
    End Sub

    <Fact>
    Public Sub Function_keys_tabs_and_shift_choose_the_group()
        Using run As New MenuRun
            run.Start()
            run.Key(Keys.F2)
            Assert.Equal("(01) 仕入入力", run.Items(0))
            Assert.Equal("(10) 仕入締処理", run.Items(9))
            ' btntag03 selects the third front group in the same way F3 would.
            run.Click("btntag03")
            Assert.Equal("(01) 売上分析", run.Items(0))

            ' Shift flips to the back page, where groups 13 and 14 take tabs F1 and F2 and the
            ' label offers Shift to go back.
            run.Key(Keys.ShiftKey)
            Assert.Equal({"F1 売上処理", "F2 特殊処理", ""}, run.Tabs.Take(3))
            Assert.Equal("前グループ(Shift)", run.Ctl(Of Label)("lblTagMsg").Text)
            ' Item 17 again sits at slot 16, its number minus one.
            Assert.Equal("(17) 売上返品", run.Items(16))
            run.Key(Keys.F2)
            Assert.Equal("(01) 特殊入力", run.Items(0))
            ' After F2 on the back page, btntag01 returns to group 13, so the tab buttons map to
            ' the groups of the current page.
            run.Click("btntag01")
            Assert.Equal("(17) 売上返品", run.Items(16))

            ' A second Shift returns to the front page at its first group, not at the group chosen
            ' there earlier.
            run.Key(Keys.ShiftKey)
            Assert.Equal("F1 メンテナンス", run.Tabs(0))
            Assert.Equal("次グループ(Shift)", run.Ctl(Of Label)("lblTagMsg").Text)
            Assert.Equal("(01) 担当者マスター　メンテナンス", run.Items(0))
        End Using
    End Sub

    <Fact>
    Public Sub Shift_stays_on_the_front_page_when_no_back_group_is_shown()
        Using run As New MenuRun
            ' Before Start reads the file, the rows beginning 0,13, and 0,14, are removed, so no
            ' group is left for a back page.
            File.WriteAllLines("INI/端末設定/Menu.ini", File.ReadAllLines("INI/端末設定/Menu.ini").Where(Function(s) Not s.StartsWith("0,13,") AndAlso Not s.StartsWith("0,14,")))
            run.Start()
            run.Key(Keys.ShiftKey)
            ' Tab 1 still shows the front page's F2, which shows that Shift did nothing, and the
            ' Shift label stays blank.
            Assert.Equal("F2 仕入処理", run.Tabs(1))
            Assert.Equal("", run.Ctl(Of Label)("lblTagMsg").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Ctrl_and_the_tree_button_show_and_hide_the_tree_of_groups_and_items()
        Using run As New MenuRun
            run.Start()
            Dim tvw As TreeView = run.Ctl(Of TreeView)("TreeView1")
            run.Key(Keys.ControlKey)
            Assert.True(tvw.Visible)
            Assert.Equal("メニューツリー終了(Ctrl)", run.Ctl(Of Button)("btnTree").Text)
            ' The tree lists every visible group with a two-digit F number, with front and back
            ' pages together.
            Assert.Equal({"F01 メンテナンス", "F02 仕入処理", "F03 管理資料", "F13 売上処理", "F14 特殊処理"}, tvw.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            ' Nodes(3) is group 13, and its second child is item 17.
            Assert.Equal("17 売上返品", tvw.Nodes(3).Nodes(1).Text)
            ' btnTree toggles the tree: one click hides it and the next shows it again.
            run.Click("btnTree")
            Assert.False(tvw.Visible)
            run.Click("btnTree")
            Assert.True(tvw.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Missing_menu_file_says_so_and_closes_the_menu()
        Using run As New MenuRun
            File.Delete("INI/端末設定/Menu.ini")
            run.Start()
            ' Exactly one message is expected, and the form is then disposed.
            Assert.Equal({"ＭＥＮＵ定義ファイルが存在しません。実行をキャンセルします。"}, run.Dialogs)
            Assert.True(run.Menu.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Menu_file_with_a_blank_line_no_row_for_the_menu_number_or_a_short_first_row_still_opens()
        Using run As New MenuRun
            ' An appended trailing line feed must not stop the menu from opening.
            File.AppendAllText("INI/端末設定/Menu.ini", vbLf)
            run.Start()
            Assert.Equal("F1 メンテナンス", run.Tabs(0))
        End Using
        Using run As New MenuRun
            ' Menu number 5 has no row, so the menu opens with blank tabs instead of failing.
            run.Setting("Xmlメニュー番号", "5")
            run.Start()
            Assert.Equal("", run.Tabs(0))
        End Using
        ' A first row without its exec field keeps the logs for 365 days.
        Using run As New MenuRun
            File.WriteAllText("INI/端末設定/Menu.ini", File.ReadAllText("INI/端末設定/Menu.ini").Replace("サンプル商事株式会社,30,0,0,9", "サンプル商事株式会社"))
            File.WriteAllText(LogName(40), "")
            File.WriteAllText(LogName(400), "")
            run.Start()
            Assert.True(File.Exists(LogName(40)))
            Assert.False(File.Exists(LogName(400)))
        End Using
    End Sub

    Private Shared Function LogName(ByVal intDaysAgo As Integer) As String
        ' The log name is the yyyyMMdd date of Today minus the given days followed by _MATE.LOG,
        ' so 0 names today's log.
        Return "LOG/" & Format(Today.AddDays(-intDaysAgo), "yyyyMMdd") & "_MATE.LOG"
    End Function

    <Fact>
    Public Sub End_key_closes_logging_the_end_and_pruning_logs_past_the_menu_file_retention()
        Using run As New MenuRun
            ' With the retention field at 30, the 40-day log is removed at start and the 10-day
            ' log is kept.
            File.WriteAllText(LogName(40), "")
            File.WriteAllText(LogName(10), "")
            run.Start()
            Assert.False(File.Exists(LogName(40)))
            Assert.True(File.Exists(LogName(10)))
            run.Key(Keys.End)
            Assert.True(run.Menu.IsDisposed)
            ' Closing appends a line ending in the end marker to today's log.
            Assert.EndsWith(" 終了", File.ReadAllLines(LogName(0)).Last())
        End Using
    End Sub

    <Fact>
    Public Sub End_button_closes_pruning_logs_older_than_a_year()
        Using run As New MenuRun
            ' Raising the retention to 500 keeps a 400-day log at start, but closing still removes
            ' logs older than a year.
            File.WriteAllText("INI/端末設定/Menu.ini", File.ReadAllText("INI/端末設定/Menu.ini").Replace("サンプル商事株式会社,30,", "サンプル商事株式会社,500,"))
            File.WriteAllText(LogName(400), "")
            run.Start()
            Assert.True(File.Exists(LogName(400)))
            run.Click("btnEnd")
            Assert.True(run.Menu.IsDisposed)
            Assert.False(File.Exists(LogName(400)))
            Assert.True(File.Exists(LogName(0)))
        End Using
    End Sub

    <Fact>
    Public Sub Without_the_database_the_menu_says_so_and_ends()
        Using run As New MenuRun
            ' The connection string points at port 1 on localhost, a database the program is
            ' expected to fail to reach.
            run.Setting("Xmlオラクル", "Host=localhost;Port=1;Username=menu;Password=menu;Database=menu")
            ' The program runs in its own mono process, traced on MessageBox.Show, so the test can
            ' find the message text in standard output.
            Dim psi As New ProcessStartInfo("mono", "--trace=M:System.Windows.Forms.MessageBox:Show Menu1024.exe") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
            Dim sbOut As New System.Text.StringBuilder
            Using p As Process = Process.Start(psi)
                AddHandler p.OutputDataReceived, Sub(s, e)
                                                     ' Output events arrive on another thread while
                                                     ' PumpUntil reads sbOut, hence the lock.
                                                     SyncLock sbOut
                                                         sbOut.AppendLine(e.Data)
                                                     End SyncLock
                                                 End Sub
                p.BeginOutputReadLine()
                Assert.True(run.PumpUntil(Function() sbOut.ToString().Contains("データベースに接続できませんでした。強制終了いたします。")))
                ' The message box is the process's only window; its OK button ends the program.
                Dim xdo As Process = Process.Start(New ProcessStartInfo("bash", "-c ""sleep 1; xdotool mousemove --window $(xdotool search --onlyvisible --name '^OK$' | head -n 1) 5 5 click 1""") With {.UseShellExecute = False})
                xdo.WaitForExit()
                ' After OK is clicked, the process must exit within 20 seconds.
                Assert.True(p.WaitForExit(20000))
            End Using
        End Using
    End Sub
End Class
