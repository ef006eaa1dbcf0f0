''' <summary>
''' A digit-memory game: each round appends one random digit from 0 to 9 to the sequence in ans and
''' shows only that new digit. After five timer ticks, it asks for the whole sequence. A correct
''' answer raises correct and starts the next round with one more digit. A first wrong answer allows
''' one retry, and a second ends the game, showing the sequence and score and bringing back the
''' start button. start_Click, number_set and Timer1_Tick share ans, correct, time_cnt and miss.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化の後で InitializeComponent() 呼び出しの追加処理を追加してください

    End Sub

    ''' <summary>
    ''' When True, ticks become 100 ms and the input box is prefilled with the answer.
    ''' </summary>
    Private debug As Boolean = False
    Private ans As String
    Private correct As Integer
    Private time_cnt As Integer
    Private miss As Boolean

    <System.STAThread()> _
    Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub start_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles start.Click
        MsgBox("[OK]をクリックするとすぐに始まります。", MsgBoxStyle.OKOnly, "Ready?")
        start.Visible = False
        ans = ""
        correct = 0
        number_set()
        disp.Visible = True
        time_cnt = 5
        If debug Then
            Timer1.Interval = 100
        End If
        time.Text = CStr(time_cnt) + " sec."
        time.Visible = True
        Timer1.Start()
    End Sub

    Public Sub number_set()
        Dim num As String
        Dim rnd As New System.Random

        num = rnd.Next(10).ToString
        ans = ans + num
        disp.Text = num
        ' Each round gets a fresh five-tick countdown and its own single retry.
        time_cnt = 5
        time.Text = CStr(time_cnt) + " sec."
        miss = False

        ' Timer1_Tick stops the timer before prompting, so each round must restart it.
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim preset As String
        Dim reply As String

        ' Starting from 5, the prompt appears on the fifth tick.
        time_cnt -= 1
        time.Text = CStr(time_cnt) + " sec."
        If time_cnt = 0 Then
            Do
                Timer1.Stop()
                disp.Text = "?"

                On Error Resume Next

                If debug Then
                    preset = ans
                End If
                reply = Trim(InputBox("半角の数字で入力してください。", CStr(correct + 1) + " 問目", preset))

                ' Compares as text, so every digit counts: an answer of 7 does not match the
                ' sequence "07", nor 07 the sequence "7".
                If reply = ans Then
                    MsgBox("正解！", MsgBoxStyle.OKOnly, "　")
                    MsgBox("では次。", MsgBoxStyle.OKOnly, "　")
                    correct += 1
                    number_set()
                    ' Return skips the game-over messages; the next round's timer is already
                    ' running.
                    Return
                End If
                ' A first miss loops back to the same prompt, and a second exits to the game-over
                ' path.
                If miss = False Then
                    MsgBox("ハズレです。やり直し！", MsgBoxStyle.OKOnly, "　")
                    miss = True
                Else
                    Exit Do
                End If
            Loop
            MsgBox("残念！正解は「" + ans + "」でした。", MsgBoxStyle.OKOnly, "　")
            MsgBox("正解数は、" + CStr(correct) + " 回でした。", MsgBoxStyle.OKOnly, "　")
            disp.Visible = False
            time.Visible = False
            start.Visible = True
        End If
    End Sub
End Class
