Imports System.IO
Imports System.Linq

''' <summary>
''' Runs items and checks the record in INI/ExecMenu.xml, which LastRun reads as Shift_JIS.
''' </summary>
Public Class RunTests
    ''' <summary>
    ''' This is how frmX is recorded when it is built from the menu's mclsCommDB: title "X", then
    ''' its label with the company and terminal from the copied INI. The item's argument is appended
    ''' after "引数: ", and it is empty for btnItem01.
    ''' </summary>
    Private Const X_FORM As String = "X|会社: 1  端末: 3 事務所  引数: "

    <Fact>
    Public Sub Item_button_opens_the_form_with_the_menus_settings_and_records_the_run()
        Using run As New MenuRun
            ' A first run: no record is there yet, and the run makes it.
            File.Delete("INI/ExecMenu.xml")
            run.Start()
            run.Click("btnItem01")
            Assert.Equal({X_FORM}, run.Dialogs)
            Assert.Equal("正常実行", run.LastRun.Element("XmlExecSt").Value)
            Assert.Equal("X.exe", run.LastRun.Element("XmlExecFile").Value)
            Assert.Equal("担当者マスター　メンテナンス", run.Ctl(Of Label)("lblMenu").Text)
            ' The date label is saved so it can be compared after the same process starts the menu
            ' again.
            Dim strDate As String = run.Ctl(Of Label)("lblDate").Text
            run.Menu.Close()
            ' The next start shows the same record.
            run.Start()
            Assert.Equal("担当者マスター　メンテナンス", run.Ctl(Of Label)("lblMenu").Text)
            Assert.Equal(strDate, run.Ctl(Of Label)("lblDate").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Number_box_runs_an_item_with_its_argument_and_the_menu_returns_to_its_group()
        Using run As New MenuRun
            run.Start()
            ' F2 switches the buttons to group 2. Entering "2" then runs that group's item 2, with
            ' the argument "仕入返品".
            run.Key(Keys.F2)
            run.Number("2")
            Assert.Equal({X_FORM & "仕入返品"}, run.Dialogs)
            Assert.Equal("(02) 仕入返品", run.Items(1))
            Assert.Equal("仕入返品", run.LastRun.Element("XmlExecMenu").Value)
        End Using
    End Sub

    <Fact>
    Public Sub Number_box_runs_nothing_for_empty_out_of_range_or_empty_slot_and_takes_digits_only()
        Using run As New MenuRun
            run.Start()
            ' The four entries are: nothing, 25 (above the 24 buttons), 0 (below 1), and 8 (an
            ' empty slot). None of them opens a dialog or changes the record's empty menu name.
            run.Number("")
            run.Number("25")
            run.Number("0")
            run.Number("8")
            Assert.Empty(run.Dialogs)
            Assert.Equal("", run.LastRun.Element("XmlExecMenu").Value)
            Dim e As New KeyPressEventArgs("a"c)
            ' OnKeyPress is invoked directly with "a", and NUMBER mode must mark it handled.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(run.Ctl(Of TextBox)("NnsTextBox1"), {e})
            Assert.True(e.Handled)
        End Using
    End Sub

    <Fact>
    Public Sub Tree_item_runs_from_its_own_group_and_the_buttons_keep_theirs()
        Using run As New MenuRun
            run.Start()
            run.Key(Keys.F3)
            ' F3 selects group 3, and the Ctrl key shows the tree.
            run.Key(Keys.ControlKey)
            Dim tvw As TreeView = run.Ctl(Of TreeView)("TreeView1")
            ' This selects the second child of the fourth top node. Selecting a node is enough to
            ' run it.
            tvw.SelectedNode = tvw.Nodes(3).Nodes(1)
            run.Pump()
            Assert.Equal({X_FORM & "売上返品"}, run.Dialogs)
            Assert.False(tvw.Visible)
            Assert.Equal("メニューツリー表示(Ctrl)", run.Ctl(Of Button)("btnTree").Text)
            Assert.Equal("売上返品", run.LastRun.Element("XmlExecMenu").Value)
            ' The buttons show and run group 3, the one shown before the tree was used.
            Assert.Equal({"(01) 売上分析", ""}, {run.Items(0), run.Items(16)})
            run.Click("btnItem01")
            Assert.Equal(X_FORM & "売上分析", run.Dialogs.Last())
        End Using
    End Sub

    <Fact>
    Public Sub Several_runs_setting_opens_the_form_modeless()
        Using run As New MenuRun
            run.Setting("Xml複数実行", "1")
            run.Start()
            run.Click("btnItem02")
            ' A modeless form is not recorded by the timer, which only looks at modal forms, so
            ' the test finds it through OpenForms.
            Dim frm As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "X")
            Assert.False(frm.Modal)
            Assert.Contains("引数: 部門", MenuRun.Find(Of Label)(frm).Single().Text)
            Assert.True(run.Menu.Enabled)
            Assert.Equal("部門マスター　メンテナンス", run.LastRun.Element("XmlExecMenu").Value)
        End Using
    End Sub

    <Fact>
    Public Sub File_that_is_not_a_NET_assembly_runs_as_a_process_while_the_menu_waits_minimised()
        Using run As New MenuRun
            run.Start()
            ' Item 4 runs as a separate process, and the menu is disabled until that process ends.
            run.Click("btnItem04")
            Assert.False(run.Menu.Enabled)
            ' Timer1 minimises the menu after its interval and stops itself. Without a window manager under Xvfb the
            ' window reports Normal all the same, so the timer's stop, while the process still runs, is what is seen.
            Dim tmr As Timer = CType(run.Menu.GetType().GetProperty("Timer1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(run.Menu), Timer)
            ' PumpUntil gives up after 20 seconds and then returns the condition's current value.
            Assert.True(run.PumpUntil(Function() Not tmr.Enabled))
            Assert.False(run.Menu.Enabled)
            Assert.True(run.PumpUntil(Function() run.Menu.Enabled))
            Assert.Equal("日次更新処理", run.LastRun.Element("XmlExecMenu").Value)
            Assert.Equal("(04) 日次更新処理", run.Items(3))
            ' The process's window belongs to another process, so it never appears as a dialog
            ' here.
            Assert.Empty(run.Dialogs)
        End Using
    End Sub

    ''' <summary>The running X.exe that item 3 (X.exe /EXE) started, once it shows: the menu hands it no argument.</summary>
    Private Shared Function ChildProcess(ByVal run As MenuRun) As Process
        Dim child As Process = Nothing
        Assert.True(run.PumpUntil(Function()
                                      ' /proc/<pid>/cmdline holds the arguments separated by NUL
                                      ' characters. Ending with "X.exe" and a NUL means X.exe is
                                      ' the last argument, with nothing after it. This check only
                                      ' works on Linux.
                                      child = Process.GetProcesses().FirstOrDefault(Function(p) File.Exists("/proc/" & p.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & p.Id & "/cmdline").EndsWith("X.exe" & vbNullChar))
                                      Return child IsNot Nothing
                                  End Function))
        Return child
    End Function

    <Fact>
    Public Sub EXE_argument_runs_the_assembly_as_a_process_and_the_menu_comes_back_when_it_ends()
        Using run As New MenuRun
            run.Start()
            run.Click("btnItem03")
            Assert.False(run.Menu.Enabled)
            ' Killing the child is what should re-enable the menu.
            ChildProcess(run).Kill()
            Assert.True(run.PumpUntil(Function() run.Menu.Enabled))
            Assert.Equal("商品マスター　メンテナンス", run.LastRun.Element("XmlExecMenu").Value)
            Assert.Empty(run.Dialogs)
        End Using
    End Sub

    <Fact>
    Public Sub Several_runs_setting_starts_a_process_through_Shell_and_the_menu_stays_usable()
        Using run As New MenuRun
            run.Setting("Xml複数実行", "1")
            run.Start()
            run.Click("btnItem04")
            ' With Xml複数実行 set to "1" the menu does not wait for the process and stays enabled.
            Assert.True(run.Menu.Enabled)
            Assert.Equal("日次更新処理", run.LastRun.Element("XmlExecMenu").Value)
            ' Item 3 names X.exe without a folder: it is found in the menu's own folder.
            run.Click("btnItem03")
            ChildProcess(run).Kill()
            Assert.True(run.Menu.Enabled)
            Assert.Equal("商品マスター　メンテナンス", run.LastRun.Element("XmlExecMenu").Value)
        End Using
    End Sub

    <Fact>
    Public Sub Quick_start_entry_opens_with_the_parameterless_constructor()
        Using run As New MenuRun
            run.Start()
            run.Click("btnItem05")
            ' StartsWith is used because the rest of the label holds whatever command line the
            ' process was given.
            Assert.StartsWith("X|起動引数:", run.Dialogs.Single())
        End Using
    End Sub

    <Fact>
    Public Sub Password_item_runs_only_when_the_number_matches()
        Using run As New MenuRun
            run.Start()
            ' Three clicks are made. The first is answered with 1234, which is wrong. The second
            ' has no answer, so its dialog is closed. The third is answered with 1111, and only
            ' this one opens the form with the argument "システム".
            run.Answer(MenuRun.Accept("1234"))
            run.Click("btnItem06")
            run.Click("btnItem06")
            run.Answer(MenuRun.Accept("1111"))
            run.Click("btnItem06")
            Assert.Equal({"パスワード入力|", "パスワード入力|", "パスワード入力|", X_FORM & "システム"}, run.Dialogs)
        End Using
    End Sub

    <Fact>
    Public Sub Missing_exec_file_records_a_failure_and_says_so()
        Using run As New MenuRun
            run.Start()
            ' Item 7's file does not exist. The run is recorded as 実行失敗 and a message is shown,
            ' and lblMenu still changes to the item's name.
            run.Click("btnItem07")
            Assert.Equal({"該当アプリケーションの実行ファイルが存在しません。実行をキャンセルします。"}, run.Dialogs)
            Assert.Equal("実行失敗", run.LastRun.Element("XmlExecSt").Value)
            Assert.Equal("月次更新処理", run.Ctl(Of Label)("lblMenu").Text)
        End Using
    End Sub
End Class
