Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The clock is libfaketime's FAKETIME and so process-wide: every test that sets it stays in this
' class, which xunit runs one test at a time. A clock starting with @ runs; any other is frozen.
Public Class Form1Tests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("FAKETIME", Nothing)
    End Sub

    ' Raises Timer1's Tick as the timer does when it fires.
    Private Shared Sub Tick(f As Form1)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Timer1, {EventArgs.Empty})
    End Sub

    ' Under a running clock: closes each open message box into boxes, or when none is open, the
    ' forms that are open, into main.
    Private Shared Function Closer(boxes As List(Of Form), Optional main As List(Of Form) = Nothing) As Timer
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick,
            Sub()
                Dim open = Application.OpenForms.Cast(Of Form).ToList()
                Dim found = open.Where(Function(o) Not TypeOf o Is Form1).ToList()
                If found.Count > 0 Then
                    boxes.AddRange(found)
                ElseIf main IsNot Nothing Then
                    found = open
                    main.AddRange(found)
                End If
                found.ForEach(Sub(o) o.Close())
            End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub StartShowsCautionThenForm1AsMainWindow()
        Environment.SetEnvironmentVariable("FAKETIME", "@2011-03-23 07:00:00")
        Dim boxes As New List(Of Form), main As New List(Of Form)
        Using Closer(boxes, main)
            GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        End Using
        Assert.Single(boxes)
        Assert.Equal("計画停電時計 第1G  ~29日", Assert.IsType(Of Form1)(Assert.Single(main)).Text)
    End Sub

    <Theory>
    <InlineData("2011-03-23 18:00:00", "本日の計画停電終了", "--:--:--", "1回目：06:20:00～10:00:00", "2回目：13:50:00～17:30:00")>
    <InlineData("2011-03-24 19:00:00", "計画停電終了まで", "03:00:00", "1回目：18:20:00～22:00:00", "2回目：計画無し")>
    <InlineData("2011-03-25 20:00:00", "本日の計画停電終了", "--:--:--", "1回目：15:20:00～19:00:00", "2回目：計画無し")>
    <InlineData("2011-03-26 11:59:30", "計画停電開始まで", "00:20:30", "1回目：12:20:00～16:00:00", "2回目：計画無し")>
    <InlineData("2011-03-27 14:00:00", "計画停電開始まで", "02:50:00", "1回目：09:20:00～13:00:00", "2回目：16:50:00～20:30:00")>
    <InlineData("2011-03-28 15:00:00", "計画停電終了まで", "02:30:00", "1回目：06:20:00～10:00:00", "2回目：13:50:00～17:30:00")>
    <InlineData("2011-03-29 18:00:00", "計画停電開始まで", "00:20:00", "1回目：18:20:00～22:00:00", "2回目：計画無し")>
    Public Sub TickCountsDownToTheDaysCuts(clock As String, caption As String, left As String, first As String, second As String)
        Environment.SetEnvironmentVariable("FAKETIME", clock)
        Using f As New Form1
            Tick(f)
            Assert.Equal({caption, left, first, second}, {f.Label2.Text, f.Label1.Text, f.Label5.Text, f.Label6.Text})
        End Using
    End Sub

    <Fact>
    Public Sub TickOnAnotherDayStopsTheTimerAndShowsExpiryOnce()
        Environment.SetEnvironmentVariable("FAKETIME", "@2011-03-30 12:00:00")
        Dim boxes As New List(Of Form)
        Using f As New Form1, c = Closer(boxes)
            ' Timer1 fires by itself here; were it not stopped, a second box stops it so that the loop ends.
            AddHandler c.Tick, Sub() If boxes.Count > 1 Then f.Timer1.Stop()
            Dim until = Date.Now.AddSeconds(2)
            Do While Date.Now < until
                Application.DoEvents()
            Loop
            Assert.False(f.Timer1.Enabled)
            Assert.Single(boxes)
            Assert.Equal({"本日の計画停電終了", "--:--:--"}, {f.Label2.Text, f.Label1.Text})
        End Using
    End Sub
End Class
