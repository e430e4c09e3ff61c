' Sample child program: a stand-in for the store programs that the menu launches, which are not here.
' It shows what it was handed: the settings of the menu's own mclsCommDB and the argument, or its command line.
Public Class frmX
    Inherits Form

    Public lblInfo As New Label With {.AutoSize = True, .Location = New Point(20, 20)}
    Private WithEvents btnClose As New Button With {.Text = "閉じる", .Location = New Point(320, 45)}

    Public Sub New()
        subInfo_Set("起動引数: " & Command())
    End Sub

    Public Sub New(ByVal objCommDB As mclsCommDB)
        Me.New(objCommDB, "")
    End Sub

    Public Sub New(ByVal objCommDB As mclsCommDB, ByVal strArg As String)
        subInfo_Set("会社: " & objCommDB.Xml初期設定.Xml会社 & "  端末: " & objCommDB.Xml初期設定.Xml端末 & " " & objCommDB.Xml初期設定.Xml端末名称 & "  引数: " & strArg)
    End Sub

    Private Sub subInfo_Set(ByVal strInfo As String)
        Text = "X"
        ClientSize = New Size(420, 80)
        lblInfo.Text = strInfo
        Controls.AddRange(New Control() {lblInfo, btnClose})
        CancelButton = btnClose
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
