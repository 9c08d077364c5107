''' <summary>
''' Shows a strength rating for an integer score by setting a status label's text and colour and
''' leaving one of six level images visible; GetLevel reads back the label text SetLevel wrote.
''' </summary>
Public Class SecurityControl

    ''' <summary>
    ''' Returns only the word, not the score, so scores sharing a word, such as 3 and 5, look the
    ''' same here.
    ''' </summary>
    Public Function GetLevel() As String
        Return lblStatus.Text
    End Function

    Public Sub SetLevel(ByVal Score As Integer)
        ' Hiding all six first ensures only the image chosen below stays visible after any earlier
        ' call.
        ImgLevel1.Visible = False
        ImgLevel2.Visible = False
        ImgLevel3.Visible = False
        ImgLevel4.Visible = False
        ImgLevel5.Visible = False
        ImgLevel6.Visible = False

        ' Zero and negative scores display exactly as a score of 1.
        If Score <= 0 Then
            lblStatus.Text = "Poor"
            lblStatus.ForeColor = Color.Red
            ImgLevel1.Visible = True
        Else
            Select Case Score
                Case 1
                    lblStatus.Text = "Poor"
                    lblStatus.ForeColor = Color.Red
                    ImgLevel1.Visible = True

                Case 2
                    lblStatus.Text = "Poor"
                    lblStatus.ForeColor = Color.Orange
                    ImgLevel2.Visible = True

                Case 3
                    lblStatus.Text = "Medium"
                    lblStatus.ForeColor = Color.Orange
                    ImgLevel3.Visible = True

                Case 4
                    lblStatus.Text = "Medium"
                    lblStatus.ForeColor = Color.LightGreen
                    ImgLevel4.Visible = True

                Case 5
                    lblStatus.Text = "Medium"
                    lblStatus.ForeColor = Color.Green
                    ImgLevel5.Visible = True

                Case 6
                    lblStatus.Text = "Strong"
                    lblStatus.ForeColor = Color.Green
                    ImgLevel6.Visible = True

                ' Scores above 6 reuse the sixth image and differ from 6 only in the darker green.
                Case Else
                    lblStatus.Text = "Strong"
                    lblStatus.ForeColor = Color.DarkGreen
                    ImgLevel6.Visible = True

            End Select
        End If

    End Sub

End Class
