Public Class MainProgram

#Region "Sub Menus"
    'Help menu about item clicked
    Private Sub mnuHelp_About_Click(sender As Object, e As EventArgs) Handles mnuHelp_About.Click
        AboutBox.ShowDialog()
    End Sub

    'File menu exit item clicked
    Private Sub mnuFile_Exit_Click(sender As Object, e As EventArgs) Handles mnuFile_Exit.Click
        Call Application.Exit()
    End Sub

    'File menu new item clicked
    Private Sub mnuFile_New_Click(sender As Object, e As EventArgs) Handles mnuFile_New.Click
        txtMessage.Text = ""
    End Sub

    'Edit menu cut item clicked
    Private Sub mnuEdit_Cut_Click(sender As Object, e As EventArgs) Handles mnuEdit_Cut.Click

        If txtMessage.SelectedText <> "" Then
            Clipboard.Clear()
            Call Clipboard.SetText(txtMessage.SelectedText)
            txtMessage.SelectedText = ""
        End If

    End Sub

    'Edit menu copy item clicked
    Private Sub mnuEdit_Copy_Click(sender As Object, e As EventArgs) Handles mnuEdit_Copy.Click

        If txtMessage.SelectedText <> "" Then
            Clipboard.Clear()
            Call Clipboard.SetText(txtMessage.SelectedText)
        End If

    End Sub

    'Edit menu paste item clicked
    Private Sub mnuEdit_Paste_Click(sender As Object, e As EventArgs) Handles mnuEdit_Paste.Click

        txtMessage.SelectedText = Clipboard.GetText

    End Sub

    'Edit menu select all item clicked
    Private Sub mnuEdit_SelectAll_Click(sender As Object, e As EventArgs) Handles mnuEdit_SelectAll.Click

        txtMessage.SelectAll()

    End Sub

    'File menu open item clicked
    Private Sub mnuFile_Open_Click(sender As Object, e As EventArgs) Handles mnuFile_Open.Click

        Dim ReturnVal As Integer = 0 'return value from file dialog
        Dim fname As String = "" 'filename
        Dim strStream As System.IO.StreamReader

        On Error GoTo ErrHandler

        'Open a file using standard open dialog
        ReturnVal = OpenFile.ShowDialog

        'If cancel button is not pressed
        If ReturnVal <> DialogResult.Cancel Then
            'get filename as string
            fname = OpenFile.FileName

            'Read from file and display
            strStream = New System.IO.StreamReader(fname)
            txtMessage.Text = strStream.ReadToEnd
            strStream.Close()
        End If

        Exit Sub
ErrHandler:
        If strStream IsNot Nothing Then strStream.Close()
        MsgBox("Operation cannot be completed as requested.")
    End Sub

    'File menu save item clicked
    Private Sub mnuFile_Save_Click(sender As Object, e As EventArgs) Handles mnuFile_Save.Click

        Dim ReturnVal As Integer = 0 'Return value from file dialog box
        Dim fname As String = "" 'File name
        Dim strStream As System.IO.StreamWriter

        On Error GoTo ErrHandler

        'Open Save dialog box
        ReturnVal = SaveFile.ShowDialog

        'If save was not cancelled
        If ReturnVal <> DialogResult.Cancel Then
            'Get file name
            fname = SaveFile.FileName

            'Create file stream and save from text box
            strStream = New System.IO.StreamWriter(fname)
            strStream.Write(txtMessage.Text)
            strStream.Close()
        End If

        Exit Sub
ErrHandler:
        MsgBox("Operation cannot be completed as requested.")
    End Sub


#End Region

#Region "Cipher/Decipher Code"
    'Cipher click
    Private Sub btnCipher_Click(sender As Object, e As EventArgs) Handles btnCipher.Click

        Dim OffSet As Integer, Diff As Integer, Diff2 As Integer, C As Integer, NewA As Integer

        On Error GoTo ErrHandler

        Dim NewString As String = "" 'Used to create new, ciphered message

        If txtPass.Text = "" Then
            MsgBox("A passcode is required")
            Exit Sub
        End If

        'Sum up all ascii values of characters in passcode
        For C = 1 To Len(txtPass.Text)
            OffSet = OffSet + Asc(Mid(txtPass.Text, C, 1))
        Next C

        'Get mean offset value
        OffSet = Int(OffSet / Len(txtPass.Text))

        'Seed randomizer
        Randomize()


        'For each character in message
        For C = 1 To Len(txtMessage.Text)

            'Get random ascii character
            NewA = Int((((126 - 32) + 1) * Rnd()) + 32)

            'Get ascii difference between ascii char and random char
            Diff = NewA - Asc(Mid(txtMessage.Text, C, 1))

            'Stop if the character has no code in the code page, as it would come back as a question mark
            If Chr(Asc(Mid(txtMessage.Text, C, 1))) <> Mid(txtMessage.Text, C, 1) Then
                GoTo ErrHandler
            End If

            'Add negative sign to ensure data is accurately retrieved when reconstructing string
            If Diff < 0 Then
                NewString = NewString + "-"
                Diff = Diff * -1
            Else
                NewString = NewString + "~"
            End If


            'Add ascii difference and 32 between numeric ascii char string and the character for clear reconstruction 
            NewString = NewString + Chr(Diff + 32)

            'Get ascii difference between random char and offset value
            Diff2 = OffSet - NewA

            'Add negative sign to ensure data is accurately retrieved when reconstructing string
            If Diff2 < 0 Then
                NewString = NewString + "-"
                Diff2 = Diff2 * -1
            Else
                NewString = NewString + "~"
            End If

            'Add ascii difference and 32 between numeric ascii char string and the character for clear reconstruction 
            NewString = NewString + Chr(Diff2 + 32)

        Next C

        'Output new cipher string
        txtMessage.Text = NewString

        Exit Sub
ErrHandler:
        MsgBox("Operation cannot be completed as requested")

    End Sub

    'Decipher
    Private Sub btnDecipher_Click(sender As Object, e As EventArgs) Handles btnDecipher.Click

        Dim Diff2 As Integer, Diff As Integer, OffSet As Integer, C As Integer

        On Error GoTo ErrHandler

        Dim NewString As String = ""

        If txtPass.Text = "" Then
            MsgBox("A passcode is required")
            Exit Sub
        End If

        'Sum up all ascii values of characters in passcode
        For C = 1 To Len(txtPass.Text)
            OffSet = OffSet + Asc(Mid(txtPass.Text, C, 1))
        Next C

        'Get mean offset value
        OffSet = Int(OffSet / Len(txtPass.Text))

        'For each character in message, +-4
        For C = 1 To Len(txtMessage.Text) - 3 Step 4

            'Check format
            If Not (Mid(txtMessage.Text, C, 1) = "-" Or Mid(txtMessage.Text, C, 1) = "~") Then
                GoTo ErrHandler
            End If

            'Check if there is a negative sign and retrieve ascii difference between random char and the ascii char
            If Mid(txtMessage.Text, C, 1) = "-" Then
                Diff = (Asc(Mid(txtMessage.Text, C + 1, 1)) - 32) * -1
            Else
                Diff = Asc(Mid(txtMessage.Text, C + 1, 1)) - 32
            End If

            'Get ascii difference between offset value and random char
            Diff2 = Asc(Mid(txtMessage.Text, C + 3, 1)) - 32

            'Check if there is a negative sign on that difference
            If Mid(txtMessage.Text, C + 2, 1) = "-" Then
                Diff2 = Diff2 * -1
            End If

            'Recreate clear text from opperations
            NewString = NewString + Chr(OffSet - Diff2 - Diff)

        Next C

        'Output clear text
        txtMessage.Text = NewString


        Exit Sub
ErrHandler:
        MsgBox("Operation cannot be completed as requested.")

    End Sub
#End Region

#Region "Program updates"

    'Checking for updates
    Private Sub mnuHelp_CheckForUpdates_Click(sender As Object, e As EventArgs) Handles mnuHelp_CheckForUpdates.Click
        On Error GoTo ErrHandler

        Dim Length As Integer, Done As Integer, Readed As Integer

        'Used to read data from website
        Dim SourceStream As System.IO.Stream
        Dim DestinationStream As System.IO.FileStream
        Dim ReadDat() As Byte

        'Text file with current program version and file changes
        Dim TextRequester As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create("http://updates.example/Documents/text_locker_version.txt"), System.Net.HttpWebRequest)
        Dim VersionFile As String


        'Reads data from internet
        Dim Response As System.Net.HttpWebResponse = DirectCast(TextRequester.GetResponse, System.Net.HttpWebResponse)
        SourceStream = Response.GetResponseStream

        'Allocate buffer data
        ReDim ReadDat(100000)
        Length = ReadDat.Length
        Done = 0


        While Length > 0
            Readed = SourceStream.Read(ReadDat, Done, Length)

            If Readed = 0 Then
                Exit While
            End If
            Done = Done + Readed
            Length = Length - Readed
        End While

        'Create file to buffer internet data
        VersionFile = Environ("temp") & "/Text_Locker_Version.txt"
        DestinationStream = New System.IO.FileStream(VersionFile, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)

        'Save buffered data to file
        DestinationStream.Write(ReadDat, 0, Done)

        'Close open files
        SourceStream.Close()
        DestinationStream.Close()


        'Open downloaded version file in temp
        Dim ReadStream As New System.IO.StreamReader(VersionFile)
        Dim NewMinor, NewMajor, Minor, Major As Integer

        Minor = My.Application.Info.Version.Minor
        Major = My.Application.Info.Version.Major

        'Parse newest major and minor versions
        With ReadStream
            NewMajor = CInt(.ReadLine)
            NewMinor = CInt(.ReadLine)
            .Close()
        End With

        'Delete temp file
        My.Computer.FileSystem.DeleteFile(VersionFile)

        'Check if new update is available
        If (NewMinor > Minor And NewMajor = Major) Or NewMajor > Major Then
            'Open update form
            Dim NewUpdate As New Update
            NewUpdate.Show()
        Else
            'Message is current version is newest
            MsgBox("You are using the most recent version.")
        End If

        Exit Sub
ErrHandler:
        'Release and delete the downloaded version file if it could not be read
        If ReadStream IsNot Nothing AndAlso ReadStream.BaseStream IsNot Nothing Then
            ReadStream.Close()
            My.Computer.FileSystem.DeleteFile(VersionFile)
        End If
        MsgBox("Operation cannot be completed as requested.")
    End Sub

    Private Sub mnuCustomize_Expand_Click(sender As Object, e As EventArgs) Handles mnuCustomize_Expand.Click

        'Change menu items to fit big layout
        txtMessage.Multiline = True
        Me.Height = 312
        txtMessage.Height = 160
        lblPassHeading.Location = New Point(12, 222)
        txtPass.Location = New Point(12, 238)
        btnCipher.Location = New Point(192, 238)
        btnDecipher.Location = New Point(273, 238)

        'Show/Hide menu items
        mnuCustomize_Expand.Visible = False
        mnuCustomize_Shrink.Visible = True

        Dim WriteStr As System.IO.StreamWriter
        Dim Loc = Environ("appdata") & "\customize.tlset"

        WriteStr = New System.IO.StreamWriter(Loc)
        WriteStr.WriteLine("mnuCustomize_Expand = True")
        WriteStr.Close()

    End Sub

    Private Sub mnuCustomize_Shrink_Click(sender As Object, e As EventArgs) Handles mnuCustomize_Shrink.Click

        'Change menu items to fit small layout
        txtMessage.Multiline = False
        lblPassHeading.Location = New Point(12, 82)
        txtPass.Location = New Point(12, 98)
        btnCipher.Location = New Point(192, 98)
        btnDecipher.Location = New Point(273, 98)
        txtMessage.Height = 20
        Me.Height = 165

        'Show/Hide menu items
        mnuCustomize_Expand.Visible = True
        mnuCustomize_Shrink.Visible = False

        'Get setting file location and write setting to file
        Dim WriteStr As System.IO.StreamWriter
        Dim Loc = Environ("appdata") & "\customize.tlset"

        WriteStr = New System.IO.StreamWriter(Loc)
        WriteStr.WriteLine("mnuCustomize_Expand = False")
        WriteStr.Close()
    End Sub

    Private Sub MainProgram_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'On Load Functions

        'Read from settings file
        Dim ReadStr As System.IO.StreamReader
        Dim ReadLn As String
        Dim LocA = Environ("appdata") & "\customize.tlset"

        'Create setting file if it doesnt already exist
        If Dir(LocA) = "" Then
            Dim WriteStr As System.IO.StreamWriter = New System.IO.StreamWriter(LocA)
            WriteStr.Write("mnuCustomize_Expand = False")
            WriteStr.Close()
        End If

        ReadStr = New System.IO.StreamReader(LocA)
        ReadLn = ReadStr.ReadLine
        ReadStr.Close()

        'Positions items on the screen based on what layout was chosen previously
        If ReadLn = "mnuCustomize_Expand = True" Then
            'Alter size of items
            txtMessage.Multiline = True
            Me.Height = 312
            txtMessage.Height = 160
            lblPassHeading.Location = New Point(12, 222)
            txtPass.Location = New Point(12, 238)
            btnCipher.Location = New Point(192, 238)
            btnDecipher.Location = New Point(273, 238)
            'Hide large layout menu option
            mnuCustomize_Expand.Visible = False
            'Show small layout menu option
            mnuCustomize_Shrink.Visible = True
        ElseIf ReadLn = "mnuCustomize_Expand = False" Then
            'Alter size of items
            txtMessage.Multiline = False
            lblPassHeading.Location = New Point(12, 82)
            txtPass.Location = New Point(12, 98)
            btnCipher.Location = New Point(192, 98)
            btnDecipher.Location = New Point(273, 98)
            txtMessage.Height = 20
            Me.Height = 165
            'Show large layout menu option
            mnuCustomize_Expand.Visible = True
            'Hide small layout menu option
            mnuCustomize_Shrink.Visible = False
        End If
    End Sub

#End Region

End Class
