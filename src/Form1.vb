''' <summary>
''' Shows a live countdown to the next start or end of today's planned blackout for group 1, and
''' lists today's blackout windows. On each timer tick, the day of the month selects a hard-coded
''' schedule of one or two windows. The current time is then checked against the window boundaries
''' in order, and the labels are rewritten. All state is local to the tick, so each tick recomputes
''' everything from the clock.
''' </summary>
Public Class Form1
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim des1 As DateTime '1回目の計画停電開始時間
        Dim des2 As DateTime '1回目の計画停電終了時間
        Dim des3 As DateTime '2回目の計画停電開始時間
        Dim des4 As DateTime '2回目の計画停電終了時間
        ' IsDouble also decides whether des3 and des4 are read at all; on single-window days they
        ' stay unassigned.
        Dim IsDouble As Boolean '第1グループの計画停電実施回数（1日2回ならTrue,1日1回ならFalse)

        ' Only the day of the month is tested, so the same schedule applies on that day of any
        ' month. DateTime.Parse of a bare time yields today's date at that time.
        If DateTime.Now.Day = 23 Then
            des1 = DateTime.Parse("06:20:00")
            des2 = DateTime.Parse("10:00:00")
            des3 = DateTime.Parse("13:50:00")
            des4 = DateTime.Parse("17:30:00")
            IsDouble = True
        ElseIf DateTime.Now.Day = 24 Then
            des1 = DateTime.Parse("18:20:00")
            des2 = DateTime.Parse("22:00:00")
            IsDouble = False
        ElseIf DateTime.Now.Day = 25 Then
            des1 = DateTime.Parse("15:20:00")
            des2 = DateTime.Parse("19:00:00")
            IsDouble = False
        ElseIf DateTime.Now.Day = 26 Then
            des1 = DateTime.Parse("12:20:00")
            des2 = DateTime.Parse("16:00:00")
            IsDouble = False
        ElseIf DateTime.Now.Day = 27 Then
            des1 = DateTime.Parse("09:20:00")
            des2 = DateTime.Parse("13:00:00")
            des3 = DateTime.Parse("16:50:00")
            des4 = DateTime.Parse("20:30:00")
            IsDouble = True
        ElseIf DateTime.Now.Day = 28 Then
            des1 = DateTime.Parse("06:20:00")
            des2 = DateTime.Parse("10:00:00")
            des3 = DateTime.Parse("13:50:00")
            des4 = DateTime.Parse("17:30:00")
            IsDouble = True
        ElseIf DateTime.Now.Day = 29 Then
            des1 = DateTime.Parse("18:20:00")
            des2 = DateTime.Parse("22:00:00")
            IsDouble = False
        Else 'プログラムの有効期限切れ
            ' Stopping first keeps later ticks from opening more boxes while this one waits.
            Timer1.Stop() 'タイマーを停止
            MsgBox("有効期限が切れました。新しいプログラムを再ダウンロードしてください。")

        End If

        Dim str As String = "計画停電開始まで" '時計の上のキャプション
        ' Now is formatted and parsed back to drop fractional seconds, so the TimeSpan text shows
        ' whole seconds: 06:20:00 minus 05:10:12.8 prints 01:09:48.
        Dim strtime As String = Convert.ToString(des1.Subtract(CDate(Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))))
        ' Each nested test runs only once the previous boundary has passed, so the caption targets
        ' the first boundary still ahead. For example, at 08:15:30 on day 23 des1 has passed but
        ' des2 has not, giving the end caption and 01:44:30.
        If des1.Subtract(Date.Now).TotalSeconds < 0 Then
            str = "計画停電終了まで"
            strtime = Convert.ToString(des2.Subtract(CDate(Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))))
            If des2.Subtract(Date.Now).TotalSeconds < 0 Then
                If IsDouble Then 'des1とdes3で停電が2回に分かれているなら
                    str = "計画停電開始まで"
                    strtime = Convert.ToString(des3.Subtract(CDate(Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))))
                    If des3.Subtract(Date.Now).TotalSeconds < 0 Then
                        str = "計画停電終了まで"
                        strtime = Convert.ToString(des4.Subtract(CDate(Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))))
                        ' Once the last boundary has passed, the countdown becomes a placeholder
                        ' for the rest of the day.
                        If des4.Subtract(Date.Now).TotalSeconds < 0 Then
                            str = "本日の計画停電終了"
                            strtime = "--:--:--"
                        End If
                    End If
                Else 'des1のみで停電が示されているなら
                    str = "本日の計画停電終了"
                    strtime = "--:--:--"
                End If
            End If
        End If
        Label1.Text = strtime
        Label2.Text = str

        '各グループまたはエリアの計画停電時間
        Label4.Text = "第1グループ " & Date.Now.Day & "日" & "の計画停電実施時間"
        If IsDouble Then 'des1とdes3で停電が2回に分かれているなら
            ' TimeOfDay drops the date part, so a window prints as a pair such as
            ' 06:20:00～10:00:00.
            Label5.Text = "1回目：" & Convert.ToString(des1.TimeOfDay) & "～" & Convert.ToString(des2.TimeOfDay)
            Label6.Text = "2回目：" & Convert.ToString(des3.TimeOfDay) & "～" & Convert.ToString(des4.TimeOfDay)
        Else 'des1のみで停電が示されているなら
            Label5.Text = "1回目：" & Convert.ToString(des1.TimeOfDay) & "～" & Convert.ToString(des2.TimeOfDay)
            Label6.Text = "2回目：計画無し"
        End If
    End Sub

    ''' <summary>
    ''' The caution box is modal and must be dismissed before the form appears.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        MsgBox("-Caution!-" & vbCr & _
        "3/22の東電のプレスリリースに沿って時間を表示しています。" & vbCr & _
        "必ず東電からの最新の情報をご確認の上ご使用ください。" & vbCr & _
        "本プログラムによって生じた不利益に対して一切の責任を持ちません。" & vbCr & _
        "本プログラムの有効期限は2011/03/29迄です。")
    End Sub
End Class
