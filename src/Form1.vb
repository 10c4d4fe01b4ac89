' Moves a user-chosen modded map file into a game's maps folder and puts the original back on
' request, with the rest of the form showing help and about text in message boxes. Install and
' uninstall rebuild the same file paths from cmbMaps, radTrial and the drive letter in strDrive,
' and store them in shared fields. The maps\backup folder is the shared state between the two:
' install creates it and moves the original map into it, and uninstall needs it, restores the map
' from it and then deletes it. ofdFile is filled by Browse and read later by Install, so Browse
' has to run first.
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Kept for the life of the form so the path picked in btnBrowse_Click is still in FileName
    ''' when btnInstall_Click reads it.
    ''' </summary>
    Dim ofdFile As New OpenFileDialog
    ''' <summary>
    ''' Holds the maps\backup folder path for the selected game. Because it doesn't include the map
    ''' name, there is one backup folder per game, so only one mod per game can be installed at a
    ''' time.
    ''' </summary>
    Dim strBackup As String
    ''' <summary>
    ''' Holds the full path of the live map file that the game loads, which is the file the mod
    ''' replaces.
    ''' </summary>
    Dim strMap As String
    ''' <summary>
    ''' Holds where the original map is parked while a mod is installed: the same file name inside
    ''' the backup folder.
    ''' </summary>
    Dim strMapBackup As String
    ''' <summary>
    ''' Holds the game name for the "not installed" error message. Only the install path sets it.
    ''' </summary>
    Dim strGame As String
    ''' <summary>
    ''' Holds the file name taken from the cmbMaps index. Both the install and uninstall handlers
    ''' overwrite it before they build any path.
    ''' </summary>
    Dim strMapName As String
    ''' <summary>
    ''' A scratch buffer shared by every menu handler, which each rebuild in full before showing it.
    ''' </summary>
    Dim strMessage As String

    ''' <summary>
    ''' Checks every precondition first and only then touches the disk, so a failed check leaves the
    ''' maps folder as it was.
    ''' </summary>
    Private Sub btnInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstall.Click
        ' Resets strings for user selections ' 
        Select Case cmbMaps.SelectedIndex
            ' Index n maps to the nth map file, so this order must match the order of the items in
            ' cmbMaps. An index outside 0 to 18, such as -1, matches no case and leaves strMapName
            ' holding its earlier value.
            Case 0 : strMapName = "beavercreek.map"
            Case 1 : strMapName = "bloodgulch.map"
            Case 2 : strMapName = "boardingaction.map"
            Case 3 : strMapName = "carousel.map"
            Case 4 : strMapName = "chillout.map"
            Case 5 : strMapName = "damnation.map"
            Case 6 : strMapName = "dangercanyon.map"
            Case 7 : strMapName = "deathisland.map"
            Case 8 : strMapName = "gephyrophobia.map"
            Case 9 : strMapName = "hangemhigh.map"
            Case 10 : strMapName = "icefields.map"
            Case 11 : strMapName = "infinity.map"
            Case 12 : strMapName = "longest.map"
            Case 13 : strMapName = "prisoner.map"
            Case 14 : strMapName = "putput.map"
            Case 15 : strMapName = "ratrace.map"
            Case 16 : strMapName = "sidewinder.map"
            Case 17 : strMapName = "timberland.map"
            Case 18 : strMapName = "wizard.map"
        End Select

        ' The trial branch accepts only bloodgulch.map, index 1. Any other index shows the error
        ' and no path field is changed.
        If radTrial.Checked = True Then                                                                 ' If the game selected is Halo Trial ' 
            If strMapName = "bloodgulch.map" Then                                                       ' And the map file selected is Blood Gulch ' 
                ' Example: with strDrive "D" this gives D:\Program Files\...\Halo
                ' Trial\maps\backup. The drive letter is the only part of the path that the user
                ' can change.
                strBackup = strDrive & ":\Program Files\Microsoft Games\Halo Trial\maps\backup"         ' Then ... ' 
                strMap = strDrive & ":\Program Files\Microsoft Games\Halo Trial\maps\" & strMapName
                strMapBackup = strDrive & ":\Program Files\Microsoft Games\Halo Trial\maps\backup\" _
                                & strMapName
                strGame = "Halo Trial"
            Else                                                                                        ' But if it isn't
                MessageBox.Show("This map file does not exist in Halo Trial. Please make " & _          ' Display the message ...
                    "sure you have the correct game or map file selected.", _
                    "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Error)                ' And then return.
                Exit Sub
            End If
        Else                                                                                                ' If the game selected isn't Halo Trial, it's Halo PC ' 
            ' Any map name is accepted here. Whether the file actually exists is checked further
            ' down, through fiOriginal.
            strBackup = strDrive & ":\Program Files\Microsoft Games\Halo\maps\backup"                       ' Then ... ' 
            strMap = strDrive & ":\Program Files\Microsoft Games\Halo\maps\" & strMapName
            strMapBackup = strDrive & ":\Program Files\Microsoft Games\Halo\maps\backup\" _
                                & strMapName
            strGame = "Halo PC"
        End If

        ' If the backup folder exists, a mod is taken to be installed already, whichever map it
        ' was for. This stops a second install from moving a modded file into the backup folder
        ' over the real original.
        If Directory.Exists(strBackup) Then                                                                 ' If the directory = backup folder exists ' 
            MessageBox.Show("There is already a mod installed. You must uninstall that " & _                ' Then show the user the message ... ' 
            "mod before installing this one.", "Halo Mod Installer v2", MessageBoxButtons.OK, _
            MessageBoxIcon.Error)                                                                           ' And leave the procedure.
            Exit Sub
        ElseIf txtMod.Text = "" Then                                                                        ' If the user forgot to select a mod to be installed ' 
            MessageBox.Show("Please choose a mod to install", "Halo Mod Installer v2", _                    ' Then show the user the message ... ' 
            MessageBoxButtons.OK, MessageBoxIcon.Error)                                                     ' And leave the procedure.
            Exit Sub
        End If

        Dim fiMod As FileInfo                                                                               ' Declares FileInfo as fiMod ' 
        ' The mod is read from the dialog's FileName, not from txtMod, so typing into the text box
        ' doesn't change which file gets copied.
        fiMod = New FileInfo(ofdFile.FileName)                                                              ' Sets the file that is selected as fiMod ' 

        If fiMod.Exists = False Then                                                                        ' If the file selected no longer exists ''
            MessageBox.Show("File has been moved or deleted.", "Halo Mod Installer v2", _                   ' Then show the user the message ... ' 
            MessageBoxButtons.OK, MessageBoxIcon.Error)                                                     ' And leave the procedure.
            Exit Sub
        End If

        Dim fiOriginal As FileInfo                                                                          ' Declares FileInfo as fiOriginal ' 
        ' The live map must exist so that there is an original to move into the backup folder.
        fiOriginal = New FileInfo(strMap)                                                                   ' Sets the original file that is selected as fiOriginal ' 

        If fiOriginal.Exists = False Then                                                                   ' If the official map file selected doesn't exist ' 
            MessageBox.Show("You do not have " & strGame & " installed on this computer, " & _             ' Then show the user the message ... ' 
            "you have moved the installation directory, or you have set your local disk " & _
            "incorrectly.", "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Error)            ' And leave the procedure.
            Exit Sub
        End If

        ' The order matters. The folder must exist before MoveTo can put a file in it, and the
        ' original must be moved away before CopyTo, because CopyTo without the overwrite flag
        ' throws if the target file already exists.
        Directory.CreateDirectory(strBackup)                                                                ' Creates the backup directory ' 
        fiOriginal.MoveTo(strMapBackup)                                                                     ' Moves the original map file to the backup directory ' 
        ' Copies rather than moves, so the user's mod file stays where it was chosen and can be
        ' installed again later.
        fiMod.CopyTo(strMap)                                                                                ' Copies/Renames the modded map file as the original file name ' 
        MessageBox.Show("Mod installed successfully! If you wish to remove this mod, " & _                  ' Shows the user that their mod was copied successfully ''
            "and restore the original map file, simply click Uninstall", _
            "Halo Mod Installer v2", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Only records the chosen file. Nothing is checked or copied until Install is clicked.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ofdFile.ShowDialog()                                            ' Shows the OpenFileDialog to the user ' 
        ' Shows the path for the user. btnInstall_Click only tests whether this box is empty.
        txtMod.Text = ofdFile.FileName                                  ' Shows the users modded file that they want to install ' 
    End Sub

    ''' <summary>
    ''' The reverse of btnInstall_Click. It deletes the modded live map, moves the backed-up
    ''' original back to its name and removes the backup folder.
    ''' </summary>
    Private Sub btnUninstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUninstall.Click
        ' This mapping must be kept the same as the one in btnInstall_Click. Otherwise uninstall
        ' would look for a backup under a different file name.
        Select Case cmbMaps.SelectedIndex                               ' Resets strings for user selections ' 
            Case 0 : strMapName = "beavercreek.map"
            Case 1 : strMapName = "bloodgulch.map"
            Case 2 : strMapName = "boardingaction.map"
            Case 3 : strMapName = "carousel.map"
            Case 4 : strMapName = "chillout.map"
            Case 5 : strMapName = "damnation.map"
            Case 6 : strMapName = "dangercanyon.map"
            Case 7 : strMapName = "deathisland.map"
            Case 8 : strMapName = "gephyrophobia.map"
            Case 9 : strMapName = "hangemhigh.map"
            Case 10 : strMapName = "icefields.map"
            Case 11 : strMapName = "infinity.map"
            Case 12 : strMapName = "longest.map"
            Case 13 : strMapName = "prisoner.map"
            Case 14 : strMapName = "putput.map"
            Case 15 : strMapName = "ratrace.map"
            Case 16 : strMapName = "sidewinder.map"
            Case 17 : strMapName = "timberland.map"
            Case 18 : strMapName = "wizard.map"
        End Select

        ' This builds the same paths as install, so uninstall finds exactly the files that install
        ' moved. strGame is not set here because no message in this handler uses it.
        If radTrial.Checked = True Then                                                                 ' If the game selected is Halo Trial ' 
            If strMapName = "bloodgulch.map" Then                                                       ' And the map file selected is Blood Gulch ' 
                strBackup = strDrive & ":\Program Files\Microsoft Games\Halo Trial\maps\backup"         ' Then ... ' 
                strMap = strDrive & ":\Program Files\Microsoft Games\Halo Trial\maps\" & strMapName
                strMapBackup = strDrive & ":\Program Files\Microsoft Games\Halo Trial\maps\backup\" _
                                & strMapName
            Else                                                                                        ' But if it isn't
                MessageBox.Show("This map file does not exist in Halo Trial. Please make " & _          ' Display the message ...
                "sure you have the correct game or map file selected.", _
                "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' And then return.
                Exit Sub
            End If
        Else                                                                                            ' If the game selected isn't Halo Trial, it's Halo PC ' 
            strBackup = strDrive & ":\Program Files\Microsoft Games\Halo\maps\backup"                   ' Then ... ' 
            strMap = strDrive & ":\Program Files\Microsoft Games\Halo\maps\" & strMapName
            strMapBackup = strDrive & ":\Program Files\Microsoft Games\Halo\maps\backup\" _
                                & strMapName
        End If

        Dim fiBack As FileInfo                                                                          ' Declares FileInfo as fiBack ' 

        ' A missing backup folder means nothing has been installed for this game, so there is
        ' nothing to restore.
        If Directory.Exists(strBackup) = False Then                                                     ' If no directory = backup folder exists ' 
            MessageBox.Show("There is no mod to uninstall, or you have the wrong game selected.", _     ' Then display the message ... ' 
            "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Error)                        ' And leave the procedure.
            Exit Sub
        End If

        fiBack = New FileInfo(strMapBackup)                                                             ' Sets the backup file that is selected as fiBack ' 

        ' The folder can exist while this map's backup does not, for example when the mod was
        ' installed for a different map in cmbMaps. In that case the live file is left alone.
        If fiBack.Exists = False Then                                                                   ' If the backup file does not exist ' 
            MessageBox.Show("The modded map file you have chosen to uninstall does not " & _            ' Then display the message ... ' 
                    "exist. The original map file of " & strMapName & " is already installed.", _
                    "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Error)                ' And leave the procedure.
            Exit Sub
        End If

        Dim fiOri As FileInfo                                                                           ' Declares FileInfo as fiOri ' 
        fiOri = New FileInfo(strMap)                                                                    ' Sets the original map file selected as fiOri

        ' The modded file has to go first, because MoveTo throws if a file already exists at
        ' strMap.
        fiOri.Delete()                                                                                  ' Deletes the modded file ''   
        fiBack.MoveTo(strMap)                                                                           ' Restores the original map file ' 
        ' Directory.Delete without the recursive flag removes only an empty folder. That holds
        ' here once the one backed-up map has been moved back out, and it clears the marker that
        ' btnInstall_Click checks.
        Directory.Delete(strBackup)                                                                     ' Deletes the backup directory ' 
        MessageBox.Show("Mod uninstalled successfully! Your original map file has " & _                 ' Shows the user that their uninstall was successful ' 
                    "been restored.", "Halo Mod Installer v2", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Closing this form ends the message loop if it is the application's main form.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Builds the about text in two steps and shows it in an information box. It has no effect on
    ''' the install state.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        strMessage = "This is the second release of the Halo Mod Installer v2." & vbCrLf                ' With strMessage string being a variable for the text in messages
        strMessage = strMessage & _
            "I have added the ability to install mods of any other map." & _
            vbCrLf & "Now Halo PC users will be able to install any map mods for" & vbCrLf & _
            "their game. I have also added the ability to set your local" & vbCrLf & _
            "disk drive. By default it is set to <C:\>. If your game is" & vbCrLf & _
            "installed on a different drive, you'll only need to set this" & vbCrLf & _
            "the first time you open this installer. After that, it will" & vbCrLf & _
            "show your local disk by default in the Drive Entry window." & _
            vbCrLf & vbCrLf & _
            "This installer was created by Gray Kestrel. It was released on" & _
            vbCrLf & "July 27, 2008." & vbCrLf & vbCrLf & _
            "I AM NOT RESPONSIBLE FOR ANY DAMAGE TO YOUR GAME OR" & vbCrLf & _
            "COMPUTER WHEN USING THIS PROGRAM!"
        MessageBox.Show(strMessage, "About Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 1 is bloodgulch.map, the only map the trial branch accepts, so the default choice
        ' works with either game setting.
        cmbMaps.SelectedIndex = 1                           ' Sets the first map to choose from as Blood Gulch ' 
        blnOpen = True                                      ' Sets Form1 as the open form ' 

    End Sub

    ''' <summary>
    ''' Opens DriveEntry as a modal dialog. ShowDialog blocks until the user closes it, so nothing
    ''' else on this form can run in the meantime.
    ''' </summary>
    Private Sub mnuSetDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetDrive.Click
        Dim objDrive As New DriveEntry()
        objDrive.ShowDialog()

    End Sub

    ''' <summary>
    ''' Explains the steps that btnInstall_Click expects: browse, pick the map, pick the game, then
    ''' install.
    ''' </summary>
    Private Sub mnuInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInstall.Click
        strMessage = "To install mods, simply click the Browse button to select a mod to install." & vbCrLf & _
            "Then choose a map file from the drop down list that matches the modded file." & vbCrLf & _
            "Then choose the game that you wish the mod to be installed into, and finally" & vbCrLf & _
            "click the Install button." & vbCrLf & vbCrLf & _
            "NOTE: Mods are made to only work with the game the map file came from. Make" & vbCrLf & _
            "make sure you know which game the mod was made for because if installed into" & vbCrLf & _
            "the wrong game, the mod will cause the game to crash."
        MessageBox.Show(strMessage, "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Explains that uninstall needs the same map and game choices that were used for the install,
    ''' because the paths are rebuilt from them.
    ''' </summary>
    Private Sub mnuUninstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUninstall.Click
        strMessage = "To uninstall mods, simply choose a map file from the drop down list that" & vbCrLf & _
            "matches the modded map file that was installed. Then choose the game that" & vbCrLf & _
            "the mod was installed into, and finally click the Uninstall button."
        MessageBox.Show(strMessage, "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Tells the user how to change the drive letter through the Set Drive menu item, which opens
    ''' the same DriveEntry dialog as mnuSetDrive_Click.
    ''' </summary>
    Private Sub mnuLocalDisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLocalDisk.Click
        strMessage = "If you have made a mistake typing in your local disk drive, or simply wish" & vbCrLf & _
            "to change the already set local disk drive, you can click File in the main" & vbCrLf & _
            "menu. Then select Set Drive, and the Drive Entry window will appear. Simply" & vbCrLf & _
            "type in your local disk drive, and click the Set Drive button, and it will" & vbCrLf & _
            "be set. To find out what your letter is, simply open My Computer, and you" & vbCrLf & _
            "should see something called Local Disk. Next to it's name is a letter in" & vbCrLf & _
            "parenthesis. That is your drive letter." & vbCrLf & vbCrLf & _
            "IMPORTANT: After you set your local disk the first time, the installer will" & vbCrLf & _
            "save it in the .txt file called 'Do Not Delete'. As the name suggests, do not" & vbCrLf & _
            "delete this file, or you will receive an error everytime you open this installer." & vbCrLf
        MessageBox.Show(strMessage, "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Shows static help text only. No file or field other than strMessage is touched.
    ''' </summary>
    Private Sub mnuSeeMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSeeMod.Click
        strMessage = "Why can't others see my mods?" & vbCrLf & vbCrLf & _
            "The reason others cannot see your mods is because they do not possess" & vbCrLf & _
            "the modded map file that YOU possess. THEIR game is showing them what" & vbCrLf & _
            "THEIR map file is programmed to show them. This means that unless they" & vbCrLf & _
            "also have the modded map file installed, or a modded map file with" & vbCrLf & _
            "similar changes, the map will look normal to them. If you want others" & vbCrLf & _
            "to see the changes, you must make sure they also have the mod installed."
        MessageBox.Show(strMessage, "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    ''' <summary>
    ''' Shows static help about a mod installed into the wrong game. Nothing here checks which game
    ''' a mod file was made for.
    ''' </summary>
    Private Sub mnuWorking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorking.Click
        strMessage = "Why isn't the mod working?" & vbCrLf & vbCrLf & _
            "Perhaps the mod you have installed was not intended for the game you" & vbCrLf & _
            "are trying to install it into. In other words, the mod was probably" & vbCrLf & _
            "made for Halo Trial, and you are trying to install it into Halo PC," & vbCrLf & _
            "or maybe it's the other way around. These games DO NOT use the same" & vbCrLf & _
            "map files. A mod made for one game will only work for THAT game."
        MessageBox.Show(strMessage, "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Shows static help text. The installer itself never inspects a mod file to tell which game it
    ''' belongs to.
    ''' </summary>
    Private Sub mnuWhichGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWhichGame.Click
        strMessage = "How do I know which game a mod was made for?" & vbCrLf & vbCrLf & _
            "The maker of the mod will usually let you know. If not said directly," & vbCrLf & _
            "their installation instructions may say install into '\Halo\maps' or" & vbCrLf & _
            "'\Halo Trial\maps'. Whatever directory they say to install to will tell" & vbCrLf & _
            "you which game the mod is intended for."
        MessageBox.Show(strMessage, "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Shows static help text in the same way as the other help handlers, reusing strMessage.
    ''' </summary>
    Private Sub mnuJoinMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJoinMod.Click
        strMessage = "Will a mod work if I join a game with it installed?" & vbCrLf & vbCrLf & _
            "Absolutly NOT! You will visually see the mod, but to everyone else," & vbCrLf & _
            "everything is normal. The only way for a mod to have its effect is" & vbCrLf & _
            "if you host a game with the mod installed. Joining a game with a mod" & vbCrLf & _
            "installed only allows you to see the changes, they will not actually" & vbCrLf & _
            "effect the game unless the host has the same or similar mod installed."
        MessageBox.Show(strMessage, "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
End Class 
