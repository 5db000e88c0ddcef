Imports System.IO
Imports System.Threading

''' <summary>
''' These tests cover startup, the welcome, registration and the saving of settings, each run inside
''' Play.
''' </summary>
Public Class StartTests
    Inherits Room

    <Fact>
    Public Sub StartOpensTheMainWindowWithOnlyStartGameEnabled()
        Play(Sub()
                 Dim main As Form1 = Start()
                 Assert.True(main.Visible)
                 Assert.True(main.btnStartGame.Enabled)
                 Dim others As Control() = {main.btnAskForRegisters, main.btnGetRegisters, main.btnNextRound, main.btnCheckSends,
                     main.btnList3OfaKind, main.btnListLostToken, main.btnDPCaller, main.btnDPWinners, main.btnListScores, main.btnListPlayers}
                 ' The button's text is the failure message, so a failing check names the enabled
                 ' button.
                 Assert.All(others, Sub(button) Assert.False(button.Enabled, button.Text))
                 Assert.Empty(Shown)
             End Sub)
    End Sub

    <Fact>
    Public Sub WithoutTheWorldClientTheProgramWarnsAndCloses()
        Play(Sub()
                 ' Deleting the file named by VZDAPI_CHAT makes the program's startup check fail.
                 File.Delete(Environment.GetEnvironmentVariable("VZDAPI_CHAT"))
                 Dim main As Form1 = Start()
                 Assert.Equal({"World Client is not running!"}, Shown)
                 ' Either state counts as closed: the form disposed, or still alive but hidden.
                 Assert.True(main.IsDisposed OrElse Not main.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub StartGameWelcomesTheRoomAndSavesTheHost()
        Play(Sub()
                 ' Setting a nonzero jackpot shows that Start Game resets it to 0.
                 My.Settings.JackpotTotal = 40
                 Click(Start().btnStartGame)
                 Assert.Equal({Host & ": ** Stop the Bus Hoster v1.03 by Jane Doe **",
                               Host & ": ** Welcome to the Game of Stop the Bus **",
                               Host & ": Your Host is " & Host,
                               Host & ": ** Please Register Your Stop the Bus Card Now **",
                               Host & ": Registers Close at Round 5"}, Said())
                 Assert.Equal(Host, My.Settings.HostName)
                 Assert.Equal(0, My.Settings.JackpotTotal)
             End Sub)
    End Sub

    <Fact>
    Public Sub GetRegistersSignsUpNewPlayersAndListPlayersReadsThemBack()
        Play(Sub()
                 Dim main As Form1 = Start()
                 ' This register arrives before Start Game and gets no reply.
                 Chat("ESP from Old: Register my bus pass please!")
                 Click(main.btnStartGame)
                 Chat("ESP from Ann: Register my bus pass please!")
                 Chat("ESP from Bob Lee: Register my bus pass please!")
                 Said()
                 Click(main.btnGetRegisters)
                 ' Replies come out in reverse order of arrival, and a name containing a space is
                 ' kept whole.
                 Assert.Equal({"ESP to Bob Lee: Registration received! ³", "ESP to Ann: Registration received! ³"}, Said())
                 Assert.Equal("Players 2", main.ListView1.Columns(0).Text)
                 ' Each registered player gets one row in the save file.
                 Assert.Equal(2, File.ReadAllLines("StopTheBus.rbu").Length)
                 Click(main.btnListPlayers)
                 Assert.Equal({Host & ": Players on the List... ", Host & ": Ann", Host & ": Bob Lee",
                               Host & ": ** End of List **", Host & ": Number of Players is 2"}, Said())
             End Sub)
    End Sub
    <Fact>
    Public Sub AskForRegistersCallsAgainUntilRoundFive()
        Play(Sub()
                 Dim main As Form1 = Start()
                 Click(main.btnStartGame)
                 Said()
                 Click(main.btnAskForRegisters)
                 ' A repeated call leaves out the opening banner line but repeats the welcome.
                 Assert.Equal({Host & ": ** Welcome to the Game of Stop the Bus **", Host & ": Your Host is " & Host,
                               Host & ": ** Please Register Your Stop the Bus Card Now **", Host & ": Registers Close at Round 5"}, Said())

                 ' A game saved at round 5, as Send Cards saves it.
                 File.WriteAllLines("StopTheBus.rbu", {EncryptSpin("Ann|3|12|5|x,S2,H5,D9|0|spin|True|False|Q|S2,H5,D9|4|" & New DeckOfCards().DeckCards & "|0|")})
                 main = Restart()
                 Click(main.RecoverToolStripMenuItem)
                 Said()
                 Click(main.btnAskForRegisters)
                 ' A game recovered at round 5 reports registers closed instead of asking again.
                 Assert.Equal({Host & ": ** Welcome to the Game of Stop the Bus **", Host & ": Registers are Closed"}, Said())
                 Assert.False(main.btnGetRegisters.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ASavedSettingIsReadBackFromDisk()
        Play(Sub()
                 ' The program's own exe, started in a domain of its own, loads and saves its settings
                 ' through its own .config, as a new start does.
                 Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StoptheBusHoster.exe")
                 ' The new domain uses the program's own config file, so My.Settings there reads
                 ' and writes that file and not the test runner's.
                 Dim domain As AppDomain = AppDomain.CreateDomain("start", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = exe & ".config"})
                 Dim program As New Thread(Sub() domain.ExecuteAssembly(exe))
                 ' Windows Forms needs a single-threaded apartment thread for its message loop.
                 program.SetApartmentState(ApartmentState.STA)
                 program.Start()
                 ' The callback runs inside the new domain on this thread while the program runs
                 ' on its own thread.
                 domain.DoCallBack(AddressOf TurnOffAlwaysOnTopAndReload)
                 ' Join returns once the program's message loop ends, which ExitThread in the
                 ' callback brings about.
                 program.Join()
                 ' The value comes across domains through SetData in the callback.
                 Assert.Equal("No", domain.GetData("AlwaysOnTop"))
             End Sub)
    End Sub

    ''' <summary>In the started program: View > Always on Top (saved at once) until it is off, then what the disk holds.</summary>
    Private Shared Sub TurnOffAlwaysOnTopAndReload()
        ' This polls every 100 ms until the program's window exists, with no time limit.
        Do Until Application.OpenForms.Count > 0
            Thread.Sleep(100)
        Loop
        Dim main As Form1 = CType(Application.OpenForms(0), Form1)
        ' The work runs on the program's UI thread, which owns the form's controls.
        main.Invoke(Sub()
                        Do
                            ' Each click toggles the setting, so looping until it reads "No" works
                            ' from either starting state.
                            main.AlwaysOnTopToolStripMenuItem.PerformClick()
                        Loop Until My.Settings.AlwaysOnTop = "No"
                        ' Reload drops the in-memory values and reads the disk again, so the value
                        ' passed back is the one that was saved.
                        My.Settings.Reload()
                        AppDomain.CurrentDomain.SetData("AlwaysOnTop", My.Settings.AlwaysOnTop)
                        ' Ends the program's loop. Under Mono, disposing the window here at times left the loop
                        ' running, or threw in its ToolTip's Dispose.
                        Application.ExitThread()
                    End Sub)
    End Sub
End Class
