Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The room the tests play in: the stand-in world client's chat file, the program's forms on one
''' UI thread, and a hand that answers the program's message boxes and dialogs as a user would.
''' </summary>
Public MustInherit Class Room
    Protected Const Host As String = "Jane"
    Private Shared ReadOnly work As New BlockingCollection(Of Action)
    Private Shared ReadOnly chatFile As String = Path.Combine(Path.GetTempPath(), "stopthebus-chat.txt")
    ''' <summary>The stand-in world's open "ESP Mail" windows, a line each.</summary>
    Protected Shared ReadOnly MailFile As String = chatFile & ".mail"
    Private Shared ReadOnly answers As New Queue(Of Object)
    Private Shared ReadOnly seen As New HashSet(Of Form)
    Private Shared hand As Windows.Forms.Timer
    Private Shared dialogFailure As ExceptionDispatchInfo
    ''' <summary>The text of each message box the program showed, in order.</summary>
    Protected Shared ReadOnly Shown As New List(Of String)

    Shared Sub New()
        Dim ui As New Thread(Sub()
                                 For Each job As Action In work.GetConsumingEnumerable()
                                     job()
                                 Next
                             End Sub)
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Environment.SetEnvironmentVariable("VZDAPI_CHAT", chatFile)
        Environment.SetEnvironmentVariable("VZDAPI_AVATAR", Host)
        ' The program keeps its save file in its start-up folder and Monthly.txt in the current one.
        Environment.CurrentDirectory = Application.StartupPath
    End Sub

    ''' <summary>Runs a test's steps on the UI thread, in a fresh room with default settings.</summary>
    Protected Shared Sub Play(ByVal steps As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         Reset()
                         steps()
                         If dialogFailure IsNot Nothing Then dialogFailure.Throw()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         CloseAll()
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Shared Sub Reset()
        If hand Is Nothing Then
            hand = New Windows.Forms.Timer With {.Interval = 50}
            AddHandler hand.Tick, AddressOf Answer
            hand.Start()
        End If
        File.WriteAllText(chatFile, "")
        File.Delete(MailFile)
        File.Delete("StopTheBus.rbu")
        File.Delete("Monthly.txt")
        answers.Clear()
        dialogFailure = Nothing
        Shown.Clear()
        readLines = 0
        My.Settings.Reset()
        ' The shortest delays that Game Settings allows, so that the tests run quickly.
        My.Settings.TalkDelay = 0.1
        My.Settings.ESPDelay = 0.1
    End Sub

    Private Shared Sub CloseAll()
        My.MyProject.Forms.Form1 = Nothing
        My.MyProject.Forms.Form2 = Nothing
        My.MyProject.Forms.Form3 = Nothing
        My.MyProject.Forms.Form4 = Nothing
        My.MyProject.Forms.Form5 = Nothing
        My.MyProject.Forms.Form6 = Nothing
        seen.Clear()
    End Sub

    ''' <summary>Starts the program as its start does: the main window is the default Form1.</summary>
    Protected Shared Function Start() As Form1
        Dim main As Form1 = My.MyProject.Forms.Form1
        main.Show()
        Return main
    End Function

    ''' <summary>The next message box is answered with this button.</summary>
    Protected Shared Sub Reply(ByVal button As DialogResult)
        answers.Enqueue(button)
    End Sub

    ''' <summary>The next dialog that the program shows is used by these steps.</summary>
    Protected Shared Sub Reply(ByVal dialogSteps As Action(Of Form))
        answers.Enqueue(dialogSteps)
    End Sub

    Private Shared Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not dialog.Modal OrElse Not dialog.Visible OrElse Not seen.Add(dialog) Then Continue For
            AddHandler dialog.FormClosed, Sub() seen.Remove(dialog)
            Dim reply As Object = If(answers.Count > 0, answers.Dequeue(), Nothing)
            Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text Is Nothing Then
                Try
                    CType(reply, Action(Of Form))(dialog)
                Catch ex As Exception
                    dialogFailure = ExceptionDispatchInfo.Capture(ex)
                    dialog.Close()
                End Try
            Else
                Shown.Add(CStr(text.GetValue(dialog)))
                ' Unless a reply is queued, the first button (OK, or Yes) is clicked.
                Dim buttons As IEnumerable(Of Button) = dialog.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left)
                buttons.First(Function(b) reply Is Nothing OrElse b.Text = CType(reply, DialogResult).ToString()).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>A left click on an enabled button, raising its MouseClick as the mouse does.</summary>
    Protected Shared Sub Click(ByVal button As Control)
        Assert.True(button.Enabled, button.Text & " is not enabled")
        Raise(button, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    Protected Shared Sub Click(ByVal item As ToolStripItem)
        Assert.True(item.Enabled, item.Text & " is not enabled")
        item.PerformClick()
    End Sub

    Protected Shared Sub Raise(ByVal control As Object, ByVal onEvent As String, ByVal args As EventArgs)
        Dim method As MethodInfo = control.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {args.GetType()}, Nothing)
        method.Invoke(control, New Object() {args})
    End Sub

    ''' <summary>Someone in the room writes a line of chat.</summary>
    Protected Shared Sub Chat(ByVal line As String)
        File.AppendAllText(chatFile, line & vbLf)
    End Sub

    ''' <summary>The chat lines written since the last call.</summary>
    Protected Shared Function Said() As String()
        Dim lines As String() = File.ReadAllLines(chatFile)
        Dim news As String() = lines.Skip(readLines).ToArray()
        readLines = lines.Length
        Return news
    End Function
    Private Shared readLines As Integer
    ''' <summary>Starts the program, starts a game and signs these players up.</summary>
    Protected Shared Function Gather(ParamArray players As String()) As Form1
        Dim main As Form1 = Start()
        Click(main.btnStartGame)
        For Each player As String In players
            Chat("ESP from " & player & ": Register my bus pass please!")
        Next
        Click(main.btnGetRegisters)
        Said()
        Return main
    End Function

    ''' <summary>One round played: Ann 1 point, Bob and Cat 3 points each (as many as their tokens).</summary>
    Protected Shared Function Scored() As Form1
        Dim main As Form1 = Gather("Ann", "Bob", "Cat")
        Deal(main)
        Send("Ann", 1, "x,SK,HK,DK")
        Send("Bob", 3, "x,S3,H6,DT")
        Send("Cat", 3, "x,C3,C6,CT")
        Click(main.btnCheckSends)
        Said()
        Return main
    End Function

    ''' <summary>Deals the next round: New Round (answered Yes), or Next Round then Send Cards.</summary>
    Protected Shared Sub Deal(ByVal main As Form1)
        If main.btnNextRound.Text = "New Round" Then
            Reply(DialogResult.Yes)
        Else
            Click(main.btnNextRound)
        End If
        Click(main.btnNextRound)
    End Sub

    ''' <summary>A player sends in results for the round, encrypted as the game client does.</summary>
    Protected Shared Sub Send(ByVal player As String, ByVal score As Integer, ByVal cards As String,
                              Optional ByVal stopped As Boolean = False, Optional ByVal lastCharacter As String = Nothing)
        Dim results As String = score & "|x|" & cards & "|" & stopped & "|" & If(lastCharacter, My.Settings.LastCharacter) & "|"
        Chat("ESP from " & player & ": SpinSend|" & EncryptSpin(results) & "|")
    End Sub

    ''' <summary>Closes the program as a user does (Yes to the question) and starts it again.</summary>
    Protected Shared Function Restart() As Form1
        Reply(DialogResult.Yes)
        My.MyProject.Forms.Form1.Close()
        My.MyProject.Forms.Form1 = Nothing
        Return Start()
    End Function
End Class
