Imports System.IO

Public Class UserTests
    <Fact>
    Public Sub Per_user_mode_shows_the_users_menu_last_run_logo_and_memo_lines()
        Using run As New MenuRun
            ' SYS_TYPE 1 switches the menu to per-user mode.
            run.Setting("XmlSYS_TYPE", "1")
            ' Memo2.txt has an empty first line and its text only on the second, and the test
            ' expects Memo2 to stay hidden.
            File.WriteAllText("IMAGE/Memo2.txt", vbLf & "二行目は表示しない" & vbLf)
            run.Start()
            Assert.Equal("サンプル商事株式会社　利用者別メニュー", run.Head(0))
            Assert.Equal({"(01) 日報入力", "(02) 経費精算", ""}, run.Items.Take(3))
            Assert.Equal("日報入力", run.Ctl(Of Label)("lblMenu").Text)
            Assert.Equal(Color.Lavender, run.Menu.BackColor)
            ' PBx1 on the header panel holds the logo.
            Dim pbx As PictureBox = run.Ctl(Of cntHaedPanel.cntHeadPanel)("CntHeadPanelMenu").PBx1
            Assert.True(pbx.Visible)
            Assert.NotNull(pbx.Image)
            Assert.True(run.Ctl(Of Label)("Memo1").Visible)
            Assert.Equal("本日は棚卸日です。17時までに入力を終えてください。", run.Ctl(Of Label)("Memo1").Text)
            Assert.False(run.Ctl(Of Label)("Memo2").Visible)
            ' A run is recorded in the user's own folder.
            run.Click("btnItem02")
            ' ExecMenu.xml is read as Shift_JIS, and the run of item 02 must be recorded under the
            ' user's INI folder.
            Assert.Contains("経費精算", File.ReadAllText("USER/user01/INI/ExecMenu.xml", System.Text.Encoding.GetEncoding("Shift_JIS")))
        End Using
    End Sub
End Class
