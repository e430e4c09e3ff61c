Imports System.Linq

''' <summary>
''' Each test uses its own MenuRun, which is a fresh folder with its own INI, so settings changed
''' with Setting do not carry over to other tests. Answers are queued before the key that opens the
''' dialogs, and MenuRun's timer uses them in order.
''' </summary>
Public Class OperatorTests
    <Fact>
    Public Sub Home_changes_the_operator_records_it_and_rebuilds_the_menu_for_its_level()
        Using run As New MenuRun
            run.Start()
            ' Items is zero-based, so index 8 is btnItem09.
            Assert.Equal("(09) 管理者メンテナンス", run.Items(8))
            ' Operator 3 has no password and level 5: read level 3 items and group 3 disappear.
            run.Answer(MenuRun.Accept("3"))
            run.Key(Keys.Home)
            ' The search dialog has no labels, which gives the text "title|". Single shows that no
            ' password dialog followed, because operator 3 has no password.
            Assert.Equal("担当者検索|", run.Dialogs.Single())
            ' Skip(8) keeps header elements 8 and 9, the operator's code and name.
            Assert.Equal({"3", "鈴木　一郎"}, run.Head.Skip(8))
            ' The new operator and level are also written back to INI/初期設定.xml.
            Assert.Equal({"3", "5"}, {run.Setting("Xml担当者"), run.Setting("Xml担当Level")})
            Assert.Equal("", run.Items(8))
            ' Tabs(2) is btntag03, the F3 group tab.
            Assert.Equal("", run.Tabs(2))
            ' Operator 1 is level 0: they come back.
            run.Answer(MenuRun.Accept("1"))
            run.Key(Keys.Home)
            Assert.Equal({"1", "山田　太郎"}, run.Head.Skip(8))
            Assert.Equal("(09) 管理者メンテナンス", run.Items(8))
            Assert.Equal("F3 管理資料", run.Tabs(2))
        End Using
    End Sub

    <Fact>
    Public Sub Operator_with_a_password_is_taken_only_when_it_is_typed_right()
        Using run As New MenuRun
            run.Start()
            run.Answer(MenuRun.Accept("2"))
            ' This second answer goes to the password dialog. A wrong entry leads to a message
            ' box, which the timer records and closes.
            run.Answer(MenuRun.Accept("1111"))
            run.Key(Keys.Home)
            Assert.Equal("パスワードが違います。担当者入力できません", run.Dialogs.Last())
            Assert.Equal({"1", "山田　太郎"}, run.Head.Skip(8))
            Assert.Equal("1", run.Setting("Xml担当者"))
            ' Cancelling the search leaves the operator as it was.
            run.Key(Keys.Home)
            Assert.Equal({"1", "山田　太郎"}, run.Head.Skip(8))

            run.Answer(MenuRun.Accept("2"))
            run.Answer(MenuRun.Accept("1234"))
            run.Key(Keys.Home)
            Assert.Equal({"2", "佐藤　花子"}, run.Head.Skip(8))
            Assert.Equal("2", run.Setting("Xml担当者"))
        End Using
    End Sub

    <Fact>
    Public Sub Search_and_password_dialogs_take_the_keys_each_time_they_open()
        Using run As New MenuRun
            run.Start()
            ' Keyboard answers send real key presses through xdotool. They only work if each
            ' dialog gives the focus to its list or box every time it opens.
            run.Answer(MenuRun.Keyboard("Down Return"))
            ' 9999 is not operator 2's password.
            run.Answer(MenuRun.Keyboard("9 9 9 9 Return"))
            run.Key(Keys.Home)
            Assert.Equal("パスワードが違います。担当者入力できません", run.Dialogs.Last())
            run.Answer(MenuRun.Keyboard("Down Return"))
            run.Answer(MenuRun.Keyboard("1 2 3 4 Return"))
            run.Key(Keys.Home)
            Assert.Equal({"2", "佐藤　花子"}, run.Head.Skip(8))
        End Using
    End Sub

    <Fact>
    Public Sub Forced_operator_mode_asks_at_start_again_after_a_wrong_password()
        Using run As New MenuRun
            ' Setting this before Start makes the menu ask for the operator while it is starting.
            run.Setting("Xml担当初期化", "1")
            run.Answer(MenuRun.Accept("2"))
            run.Answer(MenuRun.Accept("9"))
            ' The third answer is for the second search dialog, which opens after the wrong
            ' password.
            run.Answer(Sub(dlg)
                           ' Until one is chosen the header shows operator 0.
                           Assert.Equal("0", run.Head(8))
                           MenuRun.Accept("3")(dlg)
                       End Sub)
            run.Start()
            Assert.Equal({"担当者検索|", "パスワード入力|", "パスワードが違います。担当者入力できません", "担当者検索|"}, run.Dialogs)
            Assert.Equal({"3", "鈴木　一郎"}, run.Head.Skip(8))
        End Using
    End Sub

    <Fact>
    Public Sub Forced_operator_mode_closes_the_menu_when_the_search_is_cancelled()
        Using run As New MenuRun
            run.Setting("Xml担当初期化", "1")
            run.Start()
            ' With no answers queued, the search is closed. The menu shows its message and then
            ' disposes itself.
            Assert.Equal({"担当者検索|", "担当者入力なき為、メニューを終了します。"}, run.Dialogs)
            Assert.True(run.Menu.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub After_a_launched_form_returns_the_operator_on_record_is_shown()
        Using run As New MenuRun
            run.Start()
            ' This answer handles the launched form: it changes the recorded operator while the
            ' form is open, then closes it.
            run.Answer(Sub(dlg)
                           run.Setting("Xml担当者", "3")
                           run.Setting("Xml担当Level", "5")
                           dlg.Close()
                       End Sub)
            run.Click("btnItem01")
            ' The header now shows operator 3, so the operator was read back from the file when
            ' the form returned.
            Assert.Equal({"3", "鈴木　一郎"}, run.Head.Skip(8))
            Assert.Equal("", run.Items(8))
        End Using
    End Sub
End Class
