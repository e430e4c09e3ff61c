Namespace Global.cntHaedPanel

    ''' <summary>
    ''' 画面上部の見出し。mcntHP_NAME(0)会社 (1)店舗 (2)バージョン、(3)～(9)店舗番号・端末番号・担当者。
    ''' mcntHP_Disp で表示する。PBx1 はロゴ用で、使う画面が表示する。
    ''' </summary>
    Public Class cntHeadPanel
        Inherits UserControl

        ''' <summary>
        ''' This starts hidden; a screen that wants the logo sets its image and makes it visible.
        ''' </summary>
        Public PBx1 As New PictureBox With {.Location = New Point(860, 4), .Size = New Size(150, 60), .SizeMode = PictureBoxSizeMode.Zoom, .Visible = False}
        ''' <summary>
        ''' Declaring (9) gives ten elements, 0 to 9, one for each label.
        ''' </summary>
        Public mcntHP_NAME(9) As String
        Private mlblNAME(9) As Label

        Public Sub New()
            Dim flpLine As New FlowLayoutPanel With {.Location = New Point(420, 70), .Size = New Size(590, 26)}
            Dim I As Integer

            ' The three labels with index below 3 are stacked on the panel itself. The seven
            ' labels from index 3 to 9 flow from left to right in flpLine, so where each one sits
            ' depends on the width of the texts before it.
            For I = 0 To 9
                mlblNAME(I) = New Label With {.AutoSize = True, .Font = New Font("MS UI Gothic", 11.25!, FontStyle.Bold)}
                If I < 3 Then
                    ' Each label is 32 pixels below the previous one: I = 2 gives y = 4 + 64 = 68.
                    mlblNAME(I).Location = New Point(8, 4 + I * 32)
                    Controls.Add(mlblNAME(I))
                Else
                    flpLine.Controls.Add(mlblNAME(I))
                End If
            Next
            ' Label 0, the company name, is given a larger font after the loop.
            mlblNAME(0).Font = New Font("MS UI Gothic", 15.75!, FontStyle.Bold)
            Controls.Add(flpLine)
            Controls.Add(PBx1)
        End Sub

        Public Sub mcntHP_Init()
            ' ReDim without Preserve sets all ten names to Nothing, and the following Disp blanks
            ' every label.
            ReDim mcntHP_NAME(9)
            mcntHP_Disp()
        End Sub

        ''' <summary>
        ''' Changes to mcntHP_NAME appear only when this is called.
        ''' </summary>
        Public Sub mcntHP_Disp()
            Dim I As Integer
            For I = 0 To 9
                mlblNAME(I).Text = mcntHP_NAME(I)
            Next
        End Sub
    End Class

End Namespace
