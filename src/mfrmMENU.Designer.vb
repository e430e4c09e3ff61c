<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mfrmMENU
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mfrmMENU))
        Me.btntag01 = New System.Windows.Forms.Button()
        Me.btntag02 = New System.Windows.Forms.Button()
        Me.btntag03 = New System.Windows.Forms.Button()
        Me.btntag05 = New System.Windows.Forms.Button()
        Me.btntag04 = New System.Windows.Forms.Button()
        Me.btntag06 = New System.Windows.Forms.Button()
        Me.btntag12 = New System.Windows.Forms.Button()
        Me.btntag10 = New System.Windows.Forms.Button()
        Me.btntag11 = New System.Windows.Forms.Button()
        Me.btntag09 = New System.Windows.Forms.Button()
        Me.btntag08 = New System.Windows.Forms.Button()
        Me.btntag07 = New System.Windows.Forms.Button()
        Me.btnItem01 = New System.Windows.Forms.Button()
        Me.btnItem09 = New System.Windows.Forms.Button()
        Me.btnItem17 = New System.Windows.Forms.Button()
        Me.btnItem18 = New System.Windows.Forms.Button()
        Me.btnItem02 = New System.Windows.Forms.Button()
        Me.btnItem19 = New System.Windows.Forms.Button()
        Me.btnItem11 = New System.Windows.Forms.Button()
        Me.btnItem03 = New System.Windows.Forms.Button()
        Me.btnItem20 = New System.Windows.Forms.Button()
        Me.btnItem12 = New System.Windows.Forms.Button()
        Me.btnItem04 = New System.Windows.Forms.Button()
        Me.btnItem21 = New System.Windows.Forms.Button()
        Me.btnItem13 = New System.Windows.Forms.Button()
        Me.btnItem05 = New System.Windows.Forms.Button()
        Me.btnItem22 = New System.Windows.Forms.Button()
        Me.btnItem14 = New System.Windows.Forms.Button()
        Me.btnItem06 = New System.Windows.Forms.Button()
        Me.btnItem23 = New System.Windows.Forms.Button()
        Me.btnItem15 = New System.Windows.Forms.Button()
        Me.btnItem07 = New System.Windows.Forms.Button()
        Me.btnItem24 = New System.Windows.Forms.Button()
        Me.btnItem16 = New System.Windows.Forms.Button()
        Me.btnItem08 = New System.Windows.Forms.Button()
        Me.btnTree = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.lblTagMsg = New System.Windows.Forms.Label()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NnsTextBox1 = New NnsTextBox.NnsTextBox()
        Me.btnItem10 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblMenu = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MultiRowSheet1 = New GrapeCity.Win.ElTabelle.MultiRowSheet()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CntHeadPanelMenu = New cntHaedPanel.cntHeadPanel()
        Me.Memo1 = New System.Windows.Forms.Label()
        Me.Memo2 = New System.Windows.Forms.Label()
        CType(Me.MultiRowSheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btntag01
        '
        Me.btntag01.BackColor = System.Drawing.Color.DarkGray
        Me.btntag01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btntag01.Location = New System.Drawing.Point(52, 146)
        Me.btntag01.Name = "btntag01"
        Me.btntag01.Size = New System.Drawing.Size(148, 35)
        Me.btntag01.TabIndex = 1
        Me.btntag01.Tag = "1"
        Me.btntag01.Text = "システムメンテナンス"
        Me.btntag01.UseVisualStyleBackColor = False
        '
        'btntag02
        '
        Me.btntag02.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag02.Location = New System.Drawing.Point(202, 146)
        Me.btntag02.Name = "btntag02"
        Me.btntag02.Size = New System.Drawing.Size(148, 35)
        Me.btntag02.TabIndex = 2
        Me.btntag02.Tag = "2"
        Me.btntag02.Text = "メニュー０２"
        Me.btntag02.UseVisualStyleBackColor = True
        '
        'btntag03
        '
        Me.btntag03.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag03.Location = New System.Drawing.Point(356, 146)
        Me.btntag03.Name = "btntag03"
        Me.btntag03.Size = New System.Drawing.Size(148, 35)
        Me.btntag03.TabIndex = 3
        Me.btntag03.Tag = "3"
        Me.btntag03.Text = "メニュー０３"
        Me.btntag03.UseVisualStyleBackColor = True
        '
        'btntag05
        '
        Me.btntag05.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag05.Location = New System.Drawing.Point(662, 146)
        Me.btntag05.Name = "btntag05"
        Me.btntag05.Size = New System.Drawing.Size(148, 35)
        Me.btntag05.TabIndex = 5
        Me.btntag05.Tag = "5"
        Me.btntag05.Text = "メニュー０５"
        Me.btntag05.UseVisualStyleBackColor = True
        '
        'btntag04
        '
        Me.btntag04.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag04.Location = New System.Drawing.Point(506, 146)
        Me.btntag04.Name = "btntag04"
        Me.btntag04.Size = New System.Drawing.Size(148, 35)
        Me.btntag04.TabIndex = 4
        Me.btntag04.Tag = "4"
        Me.btntag04.Text = "メニュー０４"
        Me.btntag04.UseVisualStyleBackColor = True
        '
        'btntag06
        '
        Me.btntag06.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag06.Location = New System.Drawing.Point(812, 146)
        Me.btntag06.Name = "btntag06"
        Me.btntag06.Size = New System.Drawing.Size(148, 35)
        Me.btntag06.TabIndex = 6
        Me.btntag06.Tag = "6"
        Me.btntag06.Text = "メニュー０６"
        Me.btntag06.UseVisualStyleBackColor = True
        '
        'btntag12
        '
        Me.btntag12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag12.Location = New System.Drawing.Point(812, 184)
        Me.btntag12.Name = "btntag12"
        Me.btntag12.Size = New System.Drawing.Size(148, 35)
        Me.btntag12.TabIndex = 12
        Me.btntag12.Tag = "12"
        Me.btntag12.Text = "ＭＥＮＵ－１２"
        Me.btntag12.UseVisualStyleBackColor = True
        '
        'btntag10
        '
        Me.btntag10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag10.Location = New System.Drawing.Point(506, 184)
        Me.btntag10.Name = "btntag10"
        Me.btntag10.Size = New System.Drawing.Size(148, 35)
        Me.btntag10.TabIndex = 10
        Me.btntag10.Tag = "10"
        Me.btntag10.Text = "ＭＥＮＵ－１０"
        Me.btntag10.UseVisualStyleBackColor = True
        '
        'btntag11
        '
        Me.btntag11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag11.Location = New System.Drawing.Point(662, 184)
        Me.btntag11.Name = "btntag11"
        Me.btntag11.Size = New System.Drawing.Size(148, 35)
        Me.btntag11.TabIndex = 11
        Me.btntag11.Tag = "11"
        Me.btntag11.Text = "ＭＥＮＵ－１１"
        Me.btntag11.UseVisualStyleBackColor = True
        '
        'btntag09
        '
        Me.btntag09.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag09.Location = New System.Drawing.Point(356, 184)
        Me.btntag09.Name = "btntag09"
        Me.btntag09.Size = New System.Drawing.Size(148, 35)
        Me.btntag09.TabIndex = 9
        Me.btntag09.Tag = "9"
        Me.btntag09.Text = "ＭＥＮＵ－０９"
        Me.btntag09.UseVisualStyleBackColor = True
        '
        'btntag08
        '
        Me.btntag08.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag08.Location = New System.Drawing.Point(202, 184)
        Me.btntag08.Name = "btntag08"
        Me.btntag08.Size = New System.Drawing.Size(148, 35)
        Me.btntag08.TabIndex = 8
        Me.btntag08.Tag = "8"
        Me.btntag08.Text = "ＭＥＮＵ－０８"
        Me.btntag08.UseVisualStyleBackColor = True
        '
        'btntag07
        '
        Me.btntag07.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btntag07.Location = New System.Drawing.Point(52, 184)
        Me.btntag07.Name = "btntag07"
        Me.btntag07.Size = New System.Drawing.Size(148, 35)
        Me.btntag07.TabIndex = 7
        Me.btntag07.Tag = "7"
        Me.btntag07.Text = "ＭＥＮＵ－０７"
        Me.btntag07.UseVisualStyleBackColor = True
        '
        'btnItem01
        '
        Me.btnItem01.BackColor = System.Drawing.Color.Silver
        Me.btnItem01.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem01.Location = New System.Drawing.Point(52, 230)
        Me.btnItem01.Name = "btnItem01"
        Me.btnItem01.Size = New System.Drawing.Size(300, 45)
        Me.btnItem01.TabIndex = 13
        Me.btnItem01.Tag = "1"
        Me.btnItem01.Text = " "
        Me.btnItem01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem01.UseVisualStyleBackColor = False
        '
        'btnItem09
        '
        Me.btnItem09.BackColor = System.Drawing.Color.Silver
        Me.btnItem09.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem09.Location = New System.Drawing.Point(356, 230)
        Me.btnItem09.Name = "btnItem09"
        Me.btnItem09.Size = New System.Drawing.Size(300, 45)
        Me.btnItem09.TabIndex = 21
        Me.btnItem09.Tag = "9"
        Me.btnItem09.Text = " "
        Me.btnItem09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem09.UseVisualStyleBackColor = False
        '
        'btnItem17
        '
        Me.btnItem17.BackColor = System.Drawing.Color.Silver
        Me.btnItem17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnItem17.Location = New System.Drawing.Point(662, 230)
        Me.btnItem17.Name = "btnItem17"
        Me.btnItem17.Size = New System.Drawing.Size(300, 45)
        Me.btnItem17.TabIndex = 29
        Me.btnItem17.Tag = "17"
        Me.btnItem17.Text = " "
        Me.btnItem17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem17.UseVisualStyleBackColor = False
        '
        'btnItem18
        '
        Me.btnItem18.BackColor = System.Drawing.Color.Silver
        Me.btnItem18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem18.Location = New System.Drawing.Point(662, 278)
        Me.btnItem18.Name = "btnItem18"
        Me.btnItem18.Size = New System.Drawing.Size(300, 45)
        Me.btnItem18.TabIndex = 30
        Me.btnItem18.Tag = "18"
        Me.btnItem18.Text = " "
        Me.btnItem18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem18.UseVisualStyleBackColor = False
        '
        'btnItem02
        '
        Me.btnItem02.BackColor = System.Drawing.Color.Silver
        Me.btnItem02.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem02.Location = New System.Drawing.Point(52, 278)
        Me.btnItem02.Name = "btnItem02"
        Me.btnItem02.Size = New System.Drawing.Size(300, 45)
        Me.btnItem02.TabIndex = 14
        Me.btnItem02.Tag = "2"
        Me.btnItem02.Text = " "
        Me.btnItem02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem02.UseVisualStyleBackColor = False
        '
        'btnItem19
        '
        Me.btnItem19.BackColor = System.Drawing.Color.Silver
        Me.btnItem19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem19.Location = New System.Drawing.Point(662, 326)
        Me.btnItem19.Name = "btnItem19"
        Me.btnItem19.Size = New System.Drawing.Size(300, 45)
        Me.btnItem19.TabIndex = 31
        Me.btnItem19.Tag = "19"
        Me.btnItem19.Text = " "
        Me.btnItem19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem19.UseVisualStyleBackColor = False
        '
        'btnItem11
        '
        Me.btnItem11.BackColor = System.Drawing.Color.Silver
        Me.btnItem11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem11.Location = New System.Drawing.Point(356, 326)
        Me.btnItem11.Name = "btnItem11"
        Me.btnItem11.Size = New System.Drawing.Size(300, 45)
        Me.btnItem11.TabIndex = 23
        Me.btnItem11.Tag = "11"
        Me.btnItem11.Text = " "
        Me.btnItem11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem11.UseVisualStyleBackColor = False
        '
        'btnItem03
        '
        Me.btnItem03.BackColor = System.Drawing.Color.Silver
        Me.btnItem03.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem03.Location = New System.Drawing.Point(52, 326)
        Me.btnItem03.Name = "btnItem03"
        Me.btnItem03.Size = New System.Drawing.Size(300, 45)
        Me.btnItem03.TabIndex = 15
        Me.btnItem03.Tag = "3"
        Me.btnItem03.Text = " "
        Me.btnItem03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem03.UseVisualStyleBackColor = False
        '
        'btnItem20
        '
        Me.btnItem20.BackColor = System.Drawing.Color.Silver
        Me.btnItem20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem20.Location = New System.Drawing.Point(662, 374)
        Me.btnItem20.Name = "btnItem20"
        Me.btnItem20.Size = New System.Drawing.Size(300, 45)
        Me.btnItem20.TabIndex = 32
        Me.btnItem20.Tag = "20"
        Me.btnItem20.Text = " "
        Me.btnItem20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem20.UseVisualStyleBackColor = False
        '
        'btnItem12
        '
        Me.btnItem12.BackColor = System.Drawing.Color.Silver
        Me.btnItem12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem12.Location = New System.Drawing.Point(356, 374)
        Me.btnItem12.Name = "btnItem12"
        Me.btnItem12.Size = New System.Drawing.Size(300, 45)
        Me.btnItem12.TabIndex = 24
        Me.btnItem12.Tag = "12"
        Me.btnItem12.Text = " "
        Me.btnItem12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem12.UseVisualStyleBackColor = False
        '
        'btnItem04
        '
        Me.btnItem04.BackColor = System.Drawing.Color.Silver
        Me.btnItem04.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem04.Location = New System.Drawing.Point(52, 374)
        Me.btnItem04.Name = "btnItem04"
        Me.btnItem04.Size = New System.Drawing.Size(300, 45)
        Me.btnItem04.TabIndex = 16
        Me.btnItem04.Tag = "4"
        Me.btnItem04.Text = " "
        Me.btnItem04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem04.UseVisualStyleBackColor = False
        '
        'btnItem21
        '
        Me.btnItem21.BackColor = System.Drawing.Color.Silver
        Me.btnItem21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem21.Location = New System.Drawing.Point(662, 422)
        Me.btnItem21.Name = "btnItem21"
        Me.btnItem21.Size = New System.Drawing.Size(300, 45)
        Me.btnItem21.TabIndex = 33
        Me.btnItem21.Tag = "21"
        Me.btnItem21.Text = " "
        Me.btnItem21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem21.UseVisualStyleBackColor = False
        '
        'btnItem13
        '
        Me.btnItem13.BackColor = System.Drawing.Color.Silver
        Me.btnItem13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem13.Location = New System.Drawing.Point(356, 422)
        Me.btnItem13.Name = "btnItem13"
        Me.btnItem13.Size = New System.Drawing.Size(300, 45)
        Me.btnItem13.TabIndex = 25
        Me.btnItem13.Tag = "13"
        Me.btnItem13.Text = " "
        Me.btnItem13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem13.UseVisualStyleBackColor = False
        '
        'btnItem05
        '
        Me.btnItem05.BackColor = System.Drawing.Color.Silver
        Me.btnItem05.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem05.Location = New System.Drawing.Point(52, 422)
        Me.btnItem05.Name = "btnItem05"
        Me.btnItem05.Size = New System.Drawing.Size(300, 45)
        Me.btnItem05.TabIndex = 17
        Me.btnItem05.Tag = "5"
        Me.btnItem05.Text = " "
        Me.btnItem05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem05.UseVisualStyleBackColor = False
        '
        'btnItem22
        '
        Me.btnItem22.BackColor = System.Drawing.Color.Silver
        Me.btnItem22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem22.Location = New System.Drawing.Point(662, 470)
        Me.btnItem22.Name = "btnItem22"
        Me.btnItem22.Size = New System.Drawing.Size(300, 45)
        Me.btnItem22.TabIndex = 34
        Me.btnItem22.Tag = "22"
        Me.btnItem22.Text = " "
        Me.btnItem22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem22.UseVisualStyleBackColor = False
        '
        'btnItem14
        '
        Me.btnItem14.BackColor = System.Drawing.Color.Silver
        Me.btnItem14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem14.Location = New System.Drawing.Point(356, 470)
        Me.btnItem14.Name = "btnItem14"
        Me.btnItem14.Size = New System.Drawing.Size(300, 45)
        Me.btnItem14.TabIndex = 26
        Me.btnItem14.Tag = "14"
        Me.btnItem14.Text = " "
        Me.btnItem14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem14.UseVisualStyleBackColor = False
        '
        'btnItem06
        '
        Me.btnItem06.BackColor = System.Drawing.Color.Silver
        Me.btnItem06.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem06.Location = New System.Drawing.Point(52, 470)
        Me.btnItem06.Name = "btnItem06"
        Me.btnItem06.Size = New System.Drawing.Size(300, 45)
        Me.btnItem06.TabIndex = 18
        Me.btnItem06.Tag = "6"
        Me.btnItem06.Text = " "
        Me.btnItem06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem06.UseVisualStyleBackColor = False
        '
        'btnItem23
        '
        Me.btnItem23.BackColor = System.Drawing.Color.Silver
        Me.btnItem23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem23.Location = New System.Drawing.Point(662, 518)
        Me.btnItem23.Name = "btnItem23"
        Me.btnItem23.Size = New System.Drawing.Size(300, 45)
        Me.btnItem23.TabIndex = 35
        Me.btnItem23.Tag = "23"
        Me.btnItem23.Text = " "
        Me.btnItem23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem23.UseVisualStyleBackColor = False
        '
        'btnItem15
        '
        Me.btnItem15.BackColor = System.Drawing.Color.Silver
        Me.btnItem15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem15.Location = New System.Drawing.Point(356, 518)
        Me.btnItem15.Name = "btnItem15"
        Me.btnItem15.Size = New System.Drawing.Size(300, 45)
        Me.btnItem15.TabIndex = 27
        Me.btnItem15.Tag = "15"
        Me.btnItem15.Text = " "
        Me.btnItem15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem15.UseVisualStyleBackColor = False
        '
        'btnItem07
        '
        Me.btnItem07.BackColor = System.Drawing.Color.Silver
        Me.btnItem07.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem07.Location = New System.Drawing.Point(52, 518)
        Me.btnItem07.Name = "btnItem07"
        Me.btnItem07.Size = New System.Drawing.Size(300, 45)
        Me.btnItem07.TabIndex = 19
        Me.btnItem07.Tag = "7"
        Me.btnItem07.Text = " "
        Me.btnItem07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem07.UseVisualStyleBackColor = False
        '
        'btnItem24
        '
        Me.btnItem24.BackColor = System.Drawing.Color.Silver
        Me.btnItem24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem24.Location = New System.Drawing.Point(662, 566)
        Me.btnItem24.Name = "btnItem24"
        Me.btnItem24.Size = New System.Drawing.Size(300, 45)
        Me.btnItem24.TabIndex = 36
        Me.btnItem24.Tag = "24"
        Me.btnItem24.Text = " "
        Me.btnItem24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem24.UseVisualStyleBackColor = False
        '
        'btnItem16
        '
        Me.btnItem16.BackColor = System.Drawing.Color.Silver
        Me.btnItem16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem16.Location = New System.Drawing.Point(356, 566)
        Me.btnItem16.Name = "btnItem16"
        Me.btnItem16.Size = New System.Drawing.Size(300, 45)
        Me.btnItem16.TabIndex = 28
        Me.btnItem16.Tag = "16"
        Me.btnItem16.Text = " "
        Me.btnItem16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem16.UseVisualStyleBackColor = False
        '
        'btnItem08
        '
        Me.btnItem08.BackColor = System.Drawing.Color.Silver
        Me.btnItem08.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem08.Location = New System.Drawing.Point(52, 566)
        Me.btnItem08.Name = "btnItem08"
        Me.btnItem08.Size = New System.Drawing.Size(300, 45)
        Me.btnItem08.TabIndex = 20
        Me.btnItem08.Tag = "8"
        Me.btnItem08.Text = " "
        Me.btnItem08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem08.UseVisualStyleBackColor = False
        '
        'btnTree
        '
        Me.btnTree.BackColor = System.Drawing.Color.Gainsboro
        Me.btnTree.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTree.Location = New System.Drawing.Point(50, 104)
        Me.btnTree.Name = "btnTree"
        Me.btnTree.Size = New System.Drawing.Size(304, 36)
        Me.btnTree.TabIndex = 37
        Me.btnTree.Text = "メニューツリー表示(Ctｒl)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnTree.UseVisualStyleBackColor = False
        '
        'btnEnd
        '
        Me.btnEnd.BackColor = System.Drawing.Color.DarkGray
        Me.btnEnd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.Location = New System.Drawing.Point(52, 630)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(300, 45)
        Me.btnEnd.TabIndex = 38
        Me.btnEnd.Text = "(End)メニュー終了"
        Me.btnEnd.UseVisualStyleBackColor = False
        '
        'lblTagMsg
        '
        Me.lblTagMsg.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTagMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblTagMsg.Location = New System.Drawing.Point(814, 126)
        Me.lblTagMsg.Name = "lblTagMsg"
        Me.lblTagMsg.Size = New System.Drawing.Size(150, 18)
        Me.lblTagMsg.TabIndex = 39
        Me.lblTagMsg.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TreeView1
        '
        Me.TreeView1.HotTracking = True
        Me.TreeView1.Indent = 22
        Me.TreeView1.ItemHeight = 16
        Me.TreeView1.Location = New System.Drawing.Point(50, 138)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(302, 488)
        Me.TreeView1.TabIndex = 0
        Me.TreeView1.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(724, 652)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 20)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "実行メニュー番号："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NnsTextBox1
        '
        Me.NnsTextBox1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NnsTextBox1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.NnsTextBox1.Location = New System.Drawing.Point(912, 648)
        Me.NnsTextBox1.Name = "NnsTextBox1"
        Me.NnsTextBox1.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.半角英数
        Me.NnsTextBox1.NnsDecimal = 0
        Me.NnsTextBox1.NnsDefault = ""
        Me.NnsTextBox1.NnsErrValue = False
        Me.NnsTextBox1.NnsExitCheck = True
        Me.NnsTextBox1.NnsFormat = "##"
        Me.NnsTextBox1.NnsMaxByte = 32767
        Me.NnsTextBox1.NnsMaxValue = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NnsTextBox1.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NnsTextBox1.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMBER
        Me.NnsTextBox1.NnsMsg = ""
        Me.NnsTextBox1.NnsNextFocus = False
        Me.NnsTextBox1.NnsOnlyChar = ""
        Me.NnsTextBox1.NnsSelAll = True
        Me.NnsTextBox1.Nnsﾏｲﾅｽ = False
        Me.NnsTextBox1.Size = New System.Drawing.Size(48, 28)
        Me.NnsTextBox1.TabIndex = 0
        Me.NnsTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnItem10
        '
        Me.btnItem10.BackColor = System.Drawing.Color.Silver
        Me.btnItem10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnItem10.Location = New System.Drawing.Point(356, 278)
        Me.btnItem10.Name = "btnItem10"
        Me.btnItem10.Size = New System.Drawing.Size(300, 45)
        Me.btnItem10.TabIndex = 22
        Me.btnItem10.Tag = "10"
        Me.btnItem10.Text = " "
        Me.btnItem10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItem10.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(374, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 22)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "前回実行メニュー"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMenu
        '
        Me.lblMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMenu.Location = New System.Drawing.Point(506, 104)
        Me.lblMenu.Name = "lblMenu"
        Me.lblMenu.Size = New System.Drawing.Size(458, 20)
        Me.lblMenu.TabIndex = 44
        Me.lblMenu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblDate
        '
        Me.lblDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDate.Location = New System.Drawing.Point(506, 126)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(306, 18)
        Me.lblDate.TabIndex = 45
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(720, 616)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(242, 18)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "担当者変更(Home)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'MultiRowSheet1
        '
        Me.MultiRowSheet1.Data = CType(resources.GetObject("MultiRowSheet1.Data"), GrapeCity.Win.ElTabelle.TemplateData)
        Me.MultiRowSheet1.Location = New System.Drawing.Point(8, 150)
        Me.MultiRowSheet1.Name = "MultiRowSheet1"
        Me.MultiRowSheet1.Size = New System.Drawing.Size(46, 46)
        Me.MultiRowSheet1.TabIndex = 48
        Me.MultiRowSheet1.Text = "MultiRowSheet1"
        Me.MultiRowSheet1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'CntHeadPanelMenu
        '
        Me.CntHeadPanelMenu.Location = New System.Drawing.Point(0, 0)
        Me.CntHeadPanelMenu.Name = "CntHeadPanelMenu"
        Me.CntHeadPanelMenu.Size = New System.Drawing.Size(1020, 100)
        Me.CntHeadPanelMenu.TabIndex = 46
        '
        'Memo1
        '
        Me.Memo1.BackColor = System.Drawing.Color.Transparent
        Me.Memo1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Memo1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Memo1.Location = New System.Drawing.Point(356, 628)
        Me.Memo1.Name = "Memo1"
        Me.Memo1.Size = New System.Drawing.Size(354, 24)
        Me.Memo1.TabIndex = 49
        Me.Memo1.Text = "Label4"
        Me.Memo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Memo1.Visible = False
        '
        'Memo2
        '
        Me.Memo2.BackColor = System.Drawing.Color.Transparent
        Me.Memo2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Memo2.ForeColor = System.Drawing.Color.OrangeRed
        Me.Memo2.Location = New System.Drawing.Point(356, 654)
        Me.Memo2.Name = "Memo2"
        Me.Memo2.Size = New System.Drawing.Size(354, 24)
        Me.Memo2.TabIndex = 50
        Me.Memo2.Text = "Label5"
        Me.Memo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Memo2.Visible = False
        '
        'mfrmMENU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ClientSize = New System.Drawing.Size(1018, 714)
        Me.ControlBox = False
        Me.Controls.Add(Me.Memo2)
        Me.Controls.Add(Me.Memo1)
        Me.Controls.Add(Me.MultiRowSheet1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CntHeadPanelMenu)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblMenu)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnItem10)
        Me.Controls.Add(Me.NnsTextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.lblTagMsg)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnTree)
        Me.Controls.Add(Me.btnItem24)
        Me.Controls.Add(Me.btnItem16)
        Me.Controls.Add(Me.btnItem08)
        Me.Controls.Add(Me.btnItem23)
        Me.Controls.Add(Me.btnItem15)
        Me.Controls.Add(Me.btnItem07)
        Me.Controls.Add(Me.btnItem22)
        Me.Controls.Add(Me.btnItem14)
        Me.Controls.Add(Me.btnItem06)
        Me.Controls.Add(Me.btnItem21)
        Me.Controls.Add(Me.btnItem13)
        Me.Controls.Add(Me.btnItem05)
        Me.Controls.Add(Me.btnItem20)
        Me.Controls.Add(Me.btnItem12)
        Me.Controls.Add(Me.btnItem04)
        Me.Controls.Add(Me.btnItem19)
        Me.Controls.Add(Me.btnItem11)
        Me.Controls.Add(Me.btnItem03)
        Me.Controls.Add(Me.btnItem18)
        Me.Controls.Add(Me.btnItem02)
        Me.Controls.Add(Me.btnItem17)
        Me.Controls.Add(Me.btnItem09)
        Me.Controls.Add(Me.btnItem01)
        Me.Controls.Add(Me.btntag12)
        Me.Controls.Add(Me.btntag10)
        Me.Controls.Add(Me.btntag11)
        Me.Controls.Add(Me.btntag09)
        Me.Controls.Add(Me.btntag08)
        Me.Controls.Add(Me.btntag07)
        Me.Controls.Add(Me.btntag06)
        Me.Controls.Add(Me.btntag04)
        Me.Controls.Add(Me.btntag05)
        Me.Controls.Add(Me.btntag03)
        Me.Controls.Add(Me.btntag02)
        Me.Controls.Add(Me.btntag01)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "mfrmMENU"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mate_Menu"
        CType(Me.MultiRowSheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btntag01 As System.Windows.Forms.Button
    Friend WithEvents btntag02 As System.Windows.Forms.Button
    Friend WithEvents btntag03 As System.Windows.Forms.Button
    Friend WithEvents btntag05 As System.Windows.Forms.Button
    Friend WithEvents btntag04 As System.Windows.Forms.Button
    Friend WithEvents btntag06 As System.Windows.Forms.Button
    Friend WithEvents btntag12 As System.Windows.Forms.Button
    Friend WithEvents btntag10 As System.Windows.Forms.Button
    Friend WithEvents btntag11 As System.Windows.Forms.Button
    Friend WithEvents btntag09 As System.Windows.Forms.Button
    Friend WithEvents btntag08 As System.Windows.Forms.Button
    Friend WithEvents btntag07 As System.Windows.Forms.Button
    Friend WithEvents btnItem01 As System.Windows.Forms.Button
    Friend WithEvents btnItem09 As System.Windows.Forms.Button
    Friend WithEvents btnItem17 As System.Windows.Forms.Button
    Friend WithEvents btnItem18 As System.Windows.Forms.Button
    Friend WithEvents btnItem02 As System.Windows.Forms.Button
    Friend WithEvents btnItem19 As System.Windows.Forms.Button
    Friend WithEvents btnItem11 As System.Windows.Forms.Button
    Friend WithEvents btnItem03 As System.Windows.Forms.Button
    Friend WithEvents btnItem20 As System.Windows.Forms.Button
    Friend WithEvents btnItem12 As System.Windows.Forms.Button
    Friend WithEvents btnItem04 As System.Windows.Forms.Button
    Friend WithEvents btnItem21 As System.Windows.Forms.Button
    Friend WithEvents btnItem13 As System.Windows.Forms.Button
    Friend WithEvents btnItem05 As System.Windows.Forms.Button
    Friend WithEvents btnItem22 As System.Windows.Forms.Button
    Friend WithEvents btnItem14 As System.Windows.Forms.Button
    Friend WithEvents btnItem06 As System.Windows.Forms.Button
    Friend WithEvents btnItem23 As System.Windows.Forms.Button
    Friend WithEvents btnItem15 As System.Windows.Forms.Button
    Friend WithEvents btnItem07 As System.Windows.Forms.Button
    Friend WithEvents btnItem24 As System.Windows.Forms.Button
    Friend WithEvents btnItem16 As System.Windows.Forms.Button
    Friend WithEvents btnItem08 As System.Windows.Forms.Button
    Friend WithEvents btnTree As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents lblTagMsg As System.Windows.Forms.Label
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NnsTextBox1 As NnsTextBox.NnsTextBox
    Friend WithEvents btnItem10 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMenu As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents CntHeadPanelMenu As cntHaedPanel.cntHeadPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MultiRowSheet1 As GrapeCity.Win.ElTabelle.MultiRowSheet
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Memo1 As System.Windows.Forms.Label
    Friend WithEvents Memo2 As System.Windows.Forms.Label

End Class
