''' <summary>
''' Drives the program's main window through its menus and buttons and checks the text, files,
''' layout and dialogs that result. The constructor points the appdata and temp variables at a fresh
''' folder, and Dispose closes every open form before deleting that folder, so settings written by
''' one test can't reach the next. Modal dialogs block the click that opens them, so Answer and
''' Message use a timer that fires inside the dialog's own message loop to reply to it. The update
''' check is answered from the same folder by the local update server module, reached through the
''' default web proxy.
''' </summary>
Public Class MainProgramTests
    Implements IDisposable

    ''' <summary>
    ''' Random name under the system temp path, made once per test class instance, so each test gets
    ''' a new folder.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)

    'Each test gets its own appdata and temp folders, as the program reads them through Environ
    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("appdata", Folder)
        Environment.SetEnvironmentVariable("temp", Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToArray takes a copy first, because disposing a form removes it from OpenForms and would
        ' change the collection mid-loop.
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToArray
            Open.Dispose()
        Next
        ' Recursive delete also removes the settings and version files written by the test or the
        ' program.
        IO.Directory.Delete(Folder, True)
    End Sub

    Private Shared Function Shown() As MainProgram
        Dim Main As New MainProgram
        Main.Show()
        Return Main
    End Function

    'Runs the click while a timer hands the first modal window it opens to the reply, and gives that window back
    Private Shared Function Answer(Click As Action, Reply As Action(Of Form)) As Form
        Dim Opened As Form = Nothing
        ' A Windows Forms timer ticks only while a message loop runs; during a modal dialog that
        ' loop is the dialog's own, so the tick lands while Click is still waiting on the dialog.
        Dim Watch As New Timer With {.Interval = 50}
        AddHandler Watch.Tick, Sub()
                                   ' Polled every 50 ms; once a modal form is found the timer
                                   ' stops, so the reply runs only once.
                                   Opened = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) F.Modal)
                                   If Opened IsNot Nothing Then
                                       Watch.Stop()
                                       Reply(Opened)
                                   End If
                               End Sub
        Watch.Start()
        ' Returns after the reply has closed the dialog; if the click opens no modal window,
        ' Opened stays Nothing.
        Click()
        Watch.Dispose()
        Return Opened
    End Function

    'The text of the message box that the click shows, which the test closes
    Private Shared Function Message(Click As Action) As String
        Dim Box As Form = Answer(Click, Sub(F) F.Close())
        ' Reads the text from the box form's non-public instance field msgbox_text by reflection;
        ' gives Nothing when the click showed no modal window.
        Return If(Box Is Nothing, Nothing, CStr(Box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)))
    End Function

    <Fact>
    Public Sub StartOpensTheWindowAndCreatesTheSmallLayoutSetting()
        ' Runs the built TextLocker.exe from the test output folder under mono as a separate
        ' process; UseShellExecute must be False for the environment variables below to be passed.
        Dim Start As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TextLocker.exe") & """") With {.UseShellExecute = False}
        Start.EnvironmentVariables("appdata") = Folder
        Dim Setting As String = IO.Path.Combine(Folder, "customize.tlset")

        Using Program As Process = Process.Start(Start)
            Dim Waited As Integer = 0
            ' Polls every 100 ms for up to about 30 seconds for the program to write its settings
            ' file.
            Do Until IO.File.Exists(Setting) Or Waited > 30000
                Threading.Thread.Sleep(100)
                Waited += 100
            Loop
            ' One more second lets a program that writes the setting and then quits show up as
            ' exited.
            Threading.Thread.Sleep(1000)
            Dim Running As Boolean = Not Program.HasExited
            If Running Then Program.Kill()

            Assert.True(Running)
            ' A first start with no settings file is expected to write the small layout, with
            ' exactly this text.
            Assert.Equal("mnuCustomize_Expand = False", IO.File.ReadAllText(Setting))
        End Using
    End Sub

    <Fact>
    Public Sub FileMenuNewOpenAndSave()
        Dim Main As MainProgram = Shown()
        Dim Source As String = IO.Path.Combine(Folder, "in.txt")
        Dim Target As String = IO.Path.Combine(Folder, "out.txt")
        IO.File.WriteAllText(Source, "from file")

        Main.OpenFile.FileName = Source
        ' The reply presses the file dialog's accept button, taking the file name preset on
        ' OpenFile.
        Answer(Sub() Main.mnuFile_Open.PerformClick(), Sub(D) D.AcceptButton.PerformClick())
        Assert.Equal("from file", Main.txtMessage.Text)

        Main.txtMessage.Text = "to file"
        Main.SaveFile.FileName = Target
        Answer(Sub() Main.mnuFile_Save.PerformClick(), Sub(D) D.AcceptButton.PerformClick())
        Assert.Equal("to file", IO.File.ReadAllText(Target))

        'Cancel leaves the message and the files as they were
        Main.OpenFile.FileName = Target
        ' This time the cancel button is pressed; the preset names point at the other file, so any
        ' read or write would show up in the asserts below.
        Answer(Sub() Main.mnuFile_Open.PerformClick(), Sub(D) D.CancelButton.PerformClick())
        Main.SaveFile.FileName = Source
        Answer(Sub() Main.mnuFile_Save.PerformClick(), Sub(D) D.CancelButton.PerformClick())
        Assert.Equal("to file", Main.txtMessage.Text)
        Assert.Equal("from file", IO.File.ReadAllText(Source))

        Main.mnuFile_New.PerformClick()
        Assert.Equal("", Main.txtMessage.Text)
    End Sub

    <Fact>
    Public Sub FileExitEndsTheProgram()
        ' Application.Run gives the form a message loop that Exit can end; Run returns once the
        ' form closes.
        Dim Main As New MainProgram
        Dim Ended As Boolean = False
        AddHandler Main.Shown, Sub()
                                   Main.mnuFile_Exit.PerformClick()
                                   ' Exit is expected to have disposed the form by the time
                                   ' PerformClick returns; otherwise the handler closes it so Run
                                   ' still returns and the test doesn't hang.
                                   Ended = Main.IsDisposed
                                   If Not Ended Then Main.Close()
                               End Sub
        Application.Run(Main)
        Assert.True(Ended)
    End Sub

    <Fact>
    Public Sub EditMenuWorksThroughTheClipboard()
        Dim Main As MainProgram = Shown()
        Main.txtMessage.Text = "hello world"

        Main.mnuEdit_SelectAll.PerformClick()
        Assert.Equal("hello world", Main.txtMessage.SelectedText)
        ' Each step goes through the system clipboard, which carries the text between Copy, Cut
        ' and Paste.
        Main.mnuEdit_Copy.PerformClick()
        Assert.Equal("hello world", Clipboard.GetText)

        Main.txtMessage.Select(0, 6)
        Main.mnuEdit_Cut.PerformClick()
        Assert.Equal("world", Main.txtMessage.Text)
        Assert.Equal("hello ", Clipboard.GetText)

        ' Caret at index 5, the end of "world", with nothing selected, so Paste appends "hello ".
        Main.txtMessage.Select(5, 0)
        Main.mnuEdit_Paste.PerformClick()
        Assert.Equal("worldhello ", Main.txtMessage.Text)
    End Sub

    <Fact>
    Public Sub DecipherWithTheSamePassCodeGivesTheMessageBack()
        Dim Main As MainProgram = Shown()
        Main.txtMessage.Text = "Meet me at 10, ok?"
        Main.txtPass.Text = "pa55"

        Main.btnCipher.PerformClick()
        ' The test expects four output characters per message character: 18 characters in, 72 out.
        Assert.Equal(4 * 18, Main.txtMessage.Text.Length)
        Assert.NotEqual("Meet me at 10, ok?", Main.txtMessage.Text)

        Main.btnDecipher.PerformClick()
        Assert.Equal("Meet me at 10, ok?", Main.txtMessage.Text)
    End Sub

    <Fact>
    Public Sub CipherRefusesAnEmptyPassCodeOrUncodedCharactersAndDecipherTextNotInItsFormat()
        Dim Main As MainProgram = Shown()
        Main.txtMessage.Text = "plain text"

        Assert.Equal("A passcode is required", Message(Sub() Main.btnCipher.PerformClick()))
        Assert.Equal("A passcode is required", Message(Sub() Main.btnDecipher.PerformClick()))

        Main.txtPass.Text = "pa55"
        ' With a passcode set, plain text that is not in the cipher format is refused and the
        ' message is left as it was.
        Assert.Equal("Operation cannot be completed as requested.", Message(Sub() Main.btnDecipher.PerformClick()))
        Assert.Equal("plain text", Main.txtMessage.Text)

        'A character with no code in the code page is refused, not turned into a question mark
        Main.txtMessage.Text = "plain " & ChrW(&H4E2D)
        ' This refusal's text has no trailing period, unlike the decipher one above, and each must
        ' match exactly.
        Assert.Equal("Operation cannot be completed as requested", Message(Sub() Main.btnCipher.PerformClick()))
        Assert.Equal("plain " & ChrW(&H4E2D), Main.txtMessage.Text)
    End Sub

    <Fact>
    Public Sub CustomizeLayoutIsRememberedAtTheNextStart()
        Dim Main As MainProgram = Shown()
        ' Expand makes the message box multiline and stores the choice in the settings file under
        ' the test folder.
        Main.mnuCustomize_Expand.PerformClick()
        Assert.True(Main.txtMessage.Multiline)
        Main.Dispose()

        ' A new window reads the setting back: expanded means height 312 with Shrink offered;
        ' after Shrink the next window is 165 high with Expand offered.
        Main = Shown()
        Assert.Equal(312, Main.Height)
        Assert.True(Main.txtMessage.Multiline)
        Assert.True(Main.mnuCustomize_Shrink.Available)
        Main.mnuCustomize_Shrink.PerformClick()
        Main.Dispose()

        Main = Shown()
        Assert.Equal(165, Main.Height)
        Assert.False(Main.txtMessage.Multiline)
        Assert.True(Main.mnuCustomize_Expand.Available)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndOkClosesIt()
        Dim Main As MainProgram = Shown()
        Dim Version As String = Nothing

        ' The reply reads the version label before pressing OK, since OK closes the box.
        Dim About As AboutBox = Answer(Sub() Main.mnuHelp_About.PerformClick(), Sub(D)
                                                                                       Version = DirectCast(D, AboutBox).lblVersion.Text
                                                                                       DirectCast(D, AboutBox).btnOK.PerformClick()
                                                                                   End Sub)
        Assert.Equal("Version " & GetType(MainProgram).Assembly.GetName.Version.ToString, Version)
        Assert.False(About.Visible)
        Assert.True(Main.Visible)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesComparesWithTheServersVersionFile()
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint for the
        ' proxy.
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        ' Serve loops forever, so it runs on a background thread that won't hold the test process
        ' open.
        Dim Server As New Threading.Thread(Sub() UpdateServer.UpdateServer.Serve(Listener, Folder)) With {.IsBackground = True}
        Server.Start()
        ' Routes web requests that use the default proxy to the local server, which maps each
        ' request path to a file under Folder.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", DirectCast(Listener.LocalEndpoint, Net.IPEndPoint).Port)

        Dim Main As MainProgram = Shown()
        Dim Own As Version = GetType(MainProgram).Assembly.GetName.Version
        Dim VersionFile As String = IO.Path.Combine(Folder, "Documents", "text_locker_version.txt")

        ' With no version file yet, the server answers 404 and the check reports an error.
        Assert.Equal("Operation cannot be completed as requested.", Message(Sub() Main.mnuHelp_CheckForUpdates.PerformClick()))

        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(VersionFile))
        ' The version file holds the major and minor numbers, one per line; matching the program's
        ' own version gives the up-to-date message.
        IO.File.WriteAllText(VersionFile, Own.Major & vbLf & Own.Minor & vbLf)
        Assert.Equal("You are using the most recent version.", Message(Sub() Main.mnuHelp_CheckForUpdates.PerformClick()))

        IO.File.WriteAllText(VersionFile, Own.Major & vbLf & (Own.Minor + 1) & vbLf)
        ' The test expects a higher minor version to open one Update window that doesn't block, so
        ' a plain PerformClick is enough.
        Main.mnuHelp_CheckForUpdates.PerformClick()
        Assert.Single(Application.OpenForms.OfType(Of Update))
    End Sub

End Class
