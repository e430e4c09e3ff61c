Imports Npgsql

Namespace Global.frmMASTER_GET

    ''' <summary>
    ''' マスター検索画面。メニューは mintInMaster = 14（担当者マスター）で開き、会社 mintInKaisya の担当者を
    ''' 一覧する。選択（ダブルクリック・Enter・OK）で mblnOutFlag = True、mlngOutCD にコード。取消・Esc は False。
    ''' </summary>
    Public Class mfrmMASTER_GET
        Inherits Form

        Public mcnnMate As NpgsqlConnection
        ''' <summary>
        ''' This is a new instance belonging to the form. It is not the caller's mclsCommDB.
        ''' </summary>
        Public mobjCmn As New mclsCommDB
        Public mblnInCond1_Flag As Boolean          '抽出条件１
        Public mstrInCond1_Name As String
        Public mlngInCond1_From As Long
        Public mlngInCond1_To As Long
        Public mblnInCond2_Flag As Boolean          '抽出条件２
        Public mstrInCond2_Name As String
        Public mlngInCond2_From As Long
        Public mlngInCond2_To As Long
        Public mintIn処理店舗 As Integer
        Public mintInMaster As Integer
        Public mintInKaisya As Integer
        Public mblnOutFlag As Boolean
        Public mlngOutCD As Long

        ''' <summary>
        ''' MultiSelect False keeps SelectedItems to at most one row. HideSelection False keeps that
        ''' row highlighted while a button has the focus.
        ''' </summary>
        Private WithEvents lvwMaster As New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False, .Location = New Point(10, 10), .Size = New Size(360, 300)}
        Private WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(10, 320)}
        Private btnCancel As New Button With {.Text = "取消", .Location = New Point(295, 320), .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "担当者検索"
            ClientSize = New Size(380, 355)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            lvwMaster.Columns.Add("コード", 80)
            lvwMaster.Columns.Add("名称", 250)
            Controls.AddRange(New Control() {lvwMaster, btnOK, btnCancel})
            AcceptButton = btnOK
            CancelButton = btnCancel
        End Sub

        ''' <summary>開くたびに一覧を読み直し、結果をクリアする。</summary>
        Public Shadows Function ShowDialog() As DialogResult
            ' The results are reset on every open, so closing without choosing leaves False and 0.
            mblnOutFlag = False
            mlngOutCD = 0
            lvwMaster.Items.Clear()
            ' The list is reloaded from the database on every open, so mcnnMate must be open. Rows
            ' are sorted by code, so row 0 holds the lowest code.
            Using cmd As New NpgsqlCommand("SELECT tanto_cd, tanto_name FROM m_tanto WHERE kaisya_cd = @kaisya ORDER BY tanto_cd", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", mintInKaisya)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    Do While dr.Read()
                        ' The code is shown as decimal text, and btnOK_Click parses it back with
                        ' CLng: code 3 becomes "3", which becomes 3 again.
                        lvwMaster.Items.Add(CStr(dr.GetInt64(0))).SubItems.Add(dr.GetString(1))
                    Loop
                End Using
            End Using
            If lvwMaster.Items.Count > 0 Then
                ' Selecting the first row in advance means Enter alone picks it. One Down press
                ' followed by Enter picks the second row, which the keyboard test uses to reach
                ' operator 2.
                lvwMaster.Items(0).Selected = True
            End If
            ActiveControl = lvwMaster
            Return MyBase.ShowDialog()
        End Function

        ''' <summary>
        ''' The OK button and a double-click on the list share this handler.
        ''' </summary>
        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click, lvwMaster.DoubleClick
            ' If no row is selected, nothing happens and the dialog stays open.
            If lvwMaster.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            mlngOutCD = CLng(lvwMaster.SelectedItems(0).Text)
            mblnOutFlag = True
            ' Closing a modal form returns Cancel, so callers check mblnOutFlag rather than the
            ' DialogResult.
            Close()
        End Sub
    End Class

End Namespace
