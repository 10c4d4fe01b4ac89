<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user does. Each test works in a new current folder, and the
''' windows that a click opens are handed, in turn, to handlers by a timer that ticks in their loops.
''' </summary>
Public Module Ui
    Public Const Halo As String = "C:\Program Files\Microsoft Games\Halo\maps\"
    Public Const Trial As String = "C:\Program Files\Microsoft Games\Halo Trial\maps\"
    Public ReadOnly OK As Action(Of Form) = Sub(window) window.Close()

    Public ReadOnly DriveFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Do Not Delete.txt")

    ' A new current folder, and the drive file beside the program with this letter, or none if Nothing.
    Public Sub NewFolder(Optional drive As String = "C")
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        File.Delete(DriveFile)
        If drive IsNot Nothing Then File.WriteAllText(DriveFile, drive & vbCrLf)
        strDrive = Nothing : blnOpen = False : blnFirstOpen = False : strDriveLocation = Nothing
    End Sub

    ' A file in the current folder that holds its own name.
    Public Function Lay(name As String) As String
        File.WriteAllText(name, name)
        Return Path.GetFullPath(name)
    End Function

    ' The main window as Set Drive leaves it, with drive C.
    Public Function OpenMain() As Form1
        strDrive = "C"
        Dim main As New Form1
        main.Show()
        Return main
    End Function

    ' Runs the click; each window that opens meanwhile goes to the next handler, and one more
    ' than there are handlers is closed. After ten seconds every new window is closed, so that a
    ' broken job fails instead of waiting forever. Returns the windows that opened.
    Public Function Click(action As Action, ParamArray handlers As Action(Of Form)()) As List(Of Form)
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim opened As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        Dim ticks = 0
        AddHandler timer.Tick,
            Sub()
                ticks += 1
                If ticks = 200 Then
                    For Each late In Application.OpenForms.Cast(Of Form)().Except(before).ToList()
                        late.Close()
                    Next
                End If
                Dim window = Application.OpenForms.Cast(Of Form)().LastOrDefault(
                    Function(f) f.Visible AndAlso Not before.Contains(f) AndAlso Not opened.Contains(f))
                If window Is Nothing Then Return
                opened.Add(window)
                window.BeginInvoke(If(opened.Count <= handlers.Length, handlers(opened.Count - 1), OK), window)
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return opened
    End Function

    ' The text of a message box, which Mono's box keeps in a field of its own.
    Public Function Message(box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
    End Function

    ' Clicks the button, expects one message box holding the text, and nothing changed on disk.
    Public Sub Refused(button As Button, text As String)
        Dim disk = Snapshot()
        Dim opened = Click(AddressOf button.PerformClick, OK)
        Assert.Single(opened)
        Assert.Contains(text, Message(opened(0)))
        Assert.Equal(disk, Snapshot())
    End Sub

    Private Function Snapshot() As String
        Return String.Join("|", Directory.GetFileSystemEntries(".").OrderBy(Function(n) n).Select(
            Function(n) n & If(File.Exists(n), "=" & File.ReadAllText(n), "/")))
    End Function

    ' Picks a file in the program's file dialog by typing its path and clicking Open.
    Public Sub Browse(main As Form1, file As String)
        Click(AddressOf main.btnBrowse.PerformClick,
              Sub(dialog)
                  Dim all = Descendants(dialog)
                  all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                  all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
              End Sub)
    End Sub

    Private Function Descendants(parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In parent.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function
End Module
