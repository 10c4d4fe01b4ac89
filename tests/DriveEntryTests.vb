''' <summary>
''' Tests the drive-entry window that DriveEntry.Main starts. NewFolder sets up a fresh folder and
''' drive file for each test. Click passes each window that opens, in order, to its handlers and
''' returns them. The tests then read back the drive file and the message-box text.
''' </summary>
Public Class DriveEntryTests
    <Fact>
    Public Sub StartShowsTheSavedLetterUpperCased()
        ' The file holds a lower-case "d", so expecting "D" shows that the loaded letter is
        ' upper-cased.
        NewFolder("d")
        Dim shown As String = Nothing
        Click(AddressOf DriveEntry.Main, Sub(window)
                                             shown = CType(window, DriveEntry).txtDrive.Text
                                             window.Close()
                                         End Sub)
        Assert.Equal("D", shown)
    End Sub

    <Fact>
    Public Sub TypedLettersKeepTheirOrderUpperCased()
        NewFolder()
        Dim typed As String = Nothing
        Click(AddressOf DriveEntry.Main, Sub(window)
                                             Dim box = CType(window, DriveEntry).txtDrive
                                             box.Text = ""
                                             ' Each SelectedText assignment inserts at the caret,
                                             ' so "DE" means both letters were upper-cased and
                                             ' kept in the order they were typed.
                                             box.SelectedText = "d"
                                             box.SelectedText = "e"
                                             typed = box.Text
                                             window.Close()
                                         End Sub)
        Assert.Equal("DE", typed)
    End Sub

    <Fact>
    Public Sub StartWithoutTheDriveFileShowsItsErrorAndCloses()
        NewFolder(Nothing)
        ' With no drive file, only the error box opens; OK closes it, and Single shows that no
        ' entry window follows.
        Dim opened = Click(AddressOf DriveEntry.Main, OK)
        Assert.Single(opened)
        Assert.Contains("Cannot find 'Do Not Delete.txt'", Message(opened(0)))
    End Sub

    <Fact>
    Public Sub SetDriveSavesTheLetterAndOpensTheMainWindow()
        NewFolder()
        ' The entry window is opened(0) and gets the typing handler; the main window it opens next
        ' becomes opened(1) and is closed by OK.
        Dim opened = Click(AddressOf DriveEntry.Main,
                           Sub(window)
                               Dim entry = CType(window, DriveEntry)
                               entry.txtDrive.Text = "e"
                               entry.btnSetDrive.PerformClick()
                           End Sub, OK)
        Assert.IsType(Of Form1)(opened(1))
        Assert.Equal("E", File.ReadAllLines(DriveFile)(0))
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("42")>
    Public Sub SetDriveRefusesEmptyOrNumericInput(typed As String)
        NewFolder("D")
        Dim opened = Click(AddressOf DriveEntry.Main,
                           Sub(window)
                               Dim entry = CType(window, DriveEntry)
                               entry.txtDrive.Text = typed
                               ' The refusal box opens while this click runs and becomes
                               ' opened(1), closed by OK; closing the entry afterwards keeps the
                               ' count at two.
                               entry.btnSetDrive.PerformClick()
                               entry.Close()
                           End Sub, OK)
        Assert.Equal(2, opened.Count)
        Assert.Contains("Please type a drive letter", Message(opened(1)))
        Assert.Equal("D", File.ReadAllLines(DriveFile)(0))
    End Sub
End Class
