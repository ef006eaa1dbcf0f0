' Each test plays a real Form1 at the program's own pace, as a player would.
Public Class GameTests
    Private Const Prompt As String = "半角の数字で入力してください。"

    ' A timer of the test's own ticks inside the game's MsgBox and InputBox loops: it notes each
    ' change of the digit and of the countdown, notes each dialog and answers it.
    Private Class Player
        Public ReadOnly Form As New Form1
        Public ReadOnly Log As New List(Of String)
        Public Shown As String = ""
        Private ReadOnly answer As Func(Of String, String, String)
        Private WithEvents clock As New Timer With {.Interval = 50}
        Private answered As Form

        ' answer(caption, digits shown so far) is what the player types into the box.
        Public Sub New(answer As Func(Of String, String, String))
            Me.answer = answer
        End Sub

        ' Clicks スタート and plays until スタート shows again.
        Public Sub Play()
            Form.Show()
            clock.Start()
            CType(Form.Controls("start"), Button).PerformClick()
            Dim bound = Stopwatch.StartNew()
            While Not Form.Controls("start").Visible AndAlso bound.Elapsed.TotalSeconds < 120
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
            clock.Stop()
        End Sub

        Private Sub Note(c As Control)
            Dim line = c.Name & ": " & c.Text
            If Not c.Visible OrElse Log.LastOrDefault(Function(l) l.StartsWith(c.Name)) = line Then Return
            Log.Add(line)
            If c.Name = "disp" AndAlso IsNumeric(c.Text) Then Shown &= c.Text
        End Sub

        Private Sub clock_Tick(sender As Object, e As EventArgs) Handles clock.Tick
            Note(Form.Controls("disp"))
            Note(Form.Controls("time"))
            Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not TypeOf f Is Form1 AndAlso f IsNot answered AndAlso f.Visible)
            If box Is Nothing Then Return
            answered = box
            Dim input = box.Controls.OfType(Of TextBox).FirstOrDefault()
            If input Is Nothing Then
                Log.Add(box.Text & ": " & CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
            Else
                Log.Add(box.Text & ": " & box.Controls.OfType(Of Label).First().Text)
                input.Text = answer(box.Text, Shown)
            End If
            box.AcceptButton.PerformClick()
        End Sub
    End Class

    ' What a game shows when the digits shown are won right and the next is missed twice.
    Private Shared Function Game(shown As String, won As Integer) As List(Of String)
        Dim log As New List(Of String) From {"Ready?: [OK]をクリックするとすぐに始まります。"}
        For i = 0 To won
            log.AddRange({"disp: " & shown(i), "time: 5 sec.", "time: 4 sec.", "time: 3 sec.", "time: 2 sec.", "time: 1 sec.", "disp: ?", "time: 0 sec.", CStr(i + 1) & " 問目: " & Prompt})
            If i < won Then log.AddRange({"　: 正解！", "　: では次。"})
        Next
        log.AddRange({"　: ハズレです。やり直し！", CStr(won + 1) & " 問目: " & Prompt, "　: 残念！正解は「" & shown & "」でした。", "　: 正解数は、" & CStr(won) & " 回でした。"})
        Return log
    End Function

    <Fact> Public Sub StartShowsTheStartButton()
        Dim form As New Form1
        form.Show()
        Assert.Equal("憶", form.Text)
        Assert.Equal("スタート", form.Controls("start").Text)
        Assert.True(form.Controls("start").Visible)
    End Sub

    <Fact> Public Sub ARoundShowsADigitForFiveSecondsThenTwoMissesEndTheGame()
        Dim p As New Player(Function(caption, shown) "1" & shown)
        Dim watch = Stopwatch.StartNew()
        p.Play()
        Assert.True(watch.Elapsed.TotalSeconds >= 4.5)
        Assert.Equal(Game(p.Shown, 0), p.Log)
        Assert.Equal({False, False, True}, {p.Form.Controls("disp").Visible, p.Form.Controls("time").Visible, p.Form.Controls("start").Visible})
    End Sub

    <Fact> Public Sub RightAnswersAddADigitEachRound()
        Dim p As New Player(Function(caption, shown) If(caption = "3 問目", "1" & shown, shown))
        p.Play()
        Assert.Equal(Game(p.Shown, 2), p.Log)
    End Sub

    ' A zero that the sequence lacks is a miss, though the number is the same.
    <Fact> Public Sub AnExtraLeadingZeroIsAMiss()
        Dim p As New Player(Function(caption, shown) "0" & shown)
        p.Play()
        Assert.Equal(Game(p.Shown, 0), p.Log)
    End Sub
End Class
