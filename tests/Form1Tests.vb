''' <summary>
''' Drives the main window opened by OpenMain with drive C, after NewFolder gives each test a fresh
''' folder. Files laid with Lay hold their own names, so reading a map back tells which file now
''' sits at that path. Browse picks the mod through the file dialog, Click collects the boxes each
''' click opens, and Refused also checks that the disk did not change.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub BrowseShowsTheChosenPath()
        NewFolder()
        Dim main = OpenMain()
        Dim modFile = Lay("mod.map")
        Browse(main, modFile)
        Assert.Equal(modFile, main.txtMod.Text)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub InstallMovesTheMapToBackupAndCopiesTheMod()
        NewFolder()
        Lay(Halo & "icefields.map")
        Dim main = OpenMain()
        Browse(main, Lay("mod.map"))
        main.radPC.Checked = True
        ' "Ice Fields" stands for icefields.map, the map laid in the PC maps folder above.
        main.cmbMaps.SelectedItem = "Ice Fields"
        Dim opened = Click(AddressOf main.btnInstall.PerformClick, OK)
        Assert.Contains("Mod installed successfully", Message(opened.Single()))
        Assert.True(Directory.Exists(Halo & "backup"))
        ' The backup holds the original's own name and the map now holds "mod.map", so the
        ' original was moved aside and the mod copied in its place.
        Assert.Equal(Halo & "icefields.map", File.ReadAllText(Halo & "backup\icefields.map"))
        Assert.Equal("mod.map", File.ReadAllText(Halo & "icefields.map"))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub UninstallRestoresTheMapAndRemovesTheBackup()
        NewFolder()
        Lay(Trial & "bloodgulch.map")
        Dim main = OpenMain()
        Browse(main, Lay("mod.map"))
        ' No game or map is chosen, so install and uninstall rely on the window's defaults, which
        ' this test expects to be Halo Trial and Blood Gulch.
        Click(AddressOf main.btnInstall.PerformClick, OK)
        Dim opened = Click(AddressOf main.btnUninstall.PerformClick, OK)
        Assert.Contains("Mod uninstalled successfully", Message(opened.Single()))
        Assert.Equal(Trial & "bloodgulch.map", File.ReadAllText(Trial & "bloodgulch.map"))
        Assert.False(File.Exists(Trial & "backup\bloodgulch.map"))
        ' Uninstall removes the backup folder itself, not only the copy inside it.
        Assert.False(Directory.Exists(Trial & "backup"))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub FileSetDriveIsTheDriveOfTheNextInstall()
        NewFolder()
        ' Swapping C: for D: gives the PC maps path on drive D, where the install should land once
        ' Set Drive saves "D".
        Dim dMap = Lay(Halo.Replace("C:", "D:") & "bloodgulch.map")
        Dim main = OpenMain()
        Click(AddressOf main.mnuSetDrive.PerformClick,
              Sub(window)
                  Dim entry = CType(window, DriveEntry)
                  entry.txtDrive.Text = "d"
                  entry.btnSetDrive.PerformClick()
              End Sub)
        Assert.Equal("D", File.ReadAllLines(DriveFile)(0))
        Browse(main, Lay("mod.map"))
        main.radPC.Checked = True
        Click(AddressOf main.btnInstall.PerformClick, OK)
        Assert.Equal("mod.map", File.ReadAllText(dMap))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub FileExitClosesTheMainWindow()
        NewFolder()
        Dim main = OpenMain()
        main.mnuExit.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpItemsEachShowTheirMessage()
        NewFolder()
        Dim main = OpenMain()
        Dim items = {main.mnuAbout, main.mnuInstall, main.mnuUninstall, main.mnuLocalDisk,
                     main.mnuSeeMod, main.mnuWorking, main.mnuWhichGame, main.mnuJoinMod}
        Dim messages As New List(Of String)
        For Each item In items
            Dim box = Click(AddressOf item.PerformClick, OK).Single()
            ' Only About has its own caption; the other seven items share the program's title.
            Assert.Equal(If(item Is main.mnuAbout, "About Halo Mod Installer v2", "Halo Mod Installer v2"), box.Text)
            messages.Add(Message(box))
        Next
        ' All eight messages differ, and the fifth, from mnuSeeMod, answers the question about
        ' others seeing mods.
        Assert.Equal(items.Length, messages.Distinct().Count())
        Assert.StartsWith("Why can't others see my mods?", messages(4))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub InstallRefusalsChangeNothing()
        NewFolder()
        Lay(Trial & "bloodgulch.map")
        Lay(Halo & "bloodgulch.map")
        Dim main = OpenMain()
        ' Each step sets one more input, so the following Refused meets the next refusal in turn.
        Refused(main.btnInstall, "Please choose a mod to install")
        Dim modFile = Lay("mod.map")
        Browse(main, modFile)
        main.cmbMaps.SelectedItem = "Carousel"
        Refused(main.btnInstall, "This map file does not exist in Halo Trial")
        main.radPC.Checked = True
        Refused(main.btnInstall, "You do not have Halo PC installed")
        main.cmbMaps.SelectedItem = "Blood Gulch"
        ' A real install on PC Blood Gulch sets up the already-installed refusal, which then holds
        ' even for a different map.
        Click(AddressOf main.btnInstall.PerformClick, OK)
        main.cmbMaps.SelectedItem = "Carousel"
        Refused(main.btnInstall, "There is already a mod installed")
        main.radTrial.Checked = True
        main.cmbMaps.SelectedItem = "Blood Gulch"
        File.Delete(modFile)
        Refused(main.btnInstall, "File has been moved or deleted")
        main.Dispose()
    End Sub

    <Fact>
    Public Sub UninstallRefusalsChangeNothing()
        NewFolder()
        Lay(Halo & "bloodgulch.map")
        Lay(Halo & "wizard.map")
        Dim main = OpenMain()
        Refused(main.btnUninstall, "There is no mod to uninstall")
        main.cmbMaps.SelectedItem = "Wizard"
        Refused(main.btnUninstall, "This map file does not exist in Halo Trial")
        main.radPC.Checked = True
        Browse(main, Lay("mod.map"))
        ' The map is still Wizard, so this installs over PC wizard.map; Blood Gulch keeps its
        ' original, so uninstalling it is refused.
        Click(AddressOf main.btnInstall.PerformClick, OK)
        main.cmbMaps.SelectedItem = "Blood Gulch"
        Refused(main.btnUninstall, "The original map file of bloodgulch.map is already installed")
        main.Dispose()
    End Sub
End Class
