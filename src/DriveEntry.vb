' Asks for a drive letter, saves it as the sole line of "Do Not Delete.txt" beside the executable,
' and shows the saved value when the form opens. Load finds that file only while blnFirstOpen is
' False, stores its path in strDriveLocation, then reads the first line into the textbox and
' strDrive. Saving rewrites the file, then either opens Form1 modally when blnOpen is False or
' just closes.
Imports System.IO
Partial Public Class DriveEntry
    Inherits System.Windows.Forms.Form

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New DriveEntry)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnSetDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDrive.Click
        ' Empty or wholly numeric input is rejected, so "5" fails while "C" or "C:" passes.
        If txtDrive.Text = "" Or IsNumeric(txtDrive.Text) Then
            MessageBox.Show("Please type a drive letter in the textbox, or check if you have made any errors.", "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim swClear As New StreamWriter(strDriveLocation)
            swClear.WriteLine()
            swClear.Close()
            ' A new writer truncates the file again, so it ends up holding only the drive line.
            Dim swDrive As New StreamWriter(strDriveLocation)
            strDrive = txtDrive.Text
            swDrive.WriteLine(strDrive)
            swDrive.Close()
            If blnOpen = False Then
                Me.Hide()
                Dim frmMain As New Form1
                frmMain.ShowDialog()
                Me.Close()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub DriveEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If blnFirstOpen = False Then
            Dim fiDrive As New FileInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Do Not Delete.txt"))
            If fiDrive.Exists Then
                strDriveLocation = fiDrive.FullName
                blnFirstOpen = True
            Else
                MessageBox.Show("Cannot find 'Do Not Delete.txt'. Please make sure it is in the same location as the installer.", "Halo Mod Installer v2", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                ' Return skips the read below, since strDriveLocation may be unset.
                Return
            End If
        End If
        Dim srDrive As New StreamReader(strDriveLocation)
        txtDrive.Text = srDrive.ReadLine
        strDrive = txtDrive.Text
        srDrive.Close()
    End Sub

    Private Sub txtDrive_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDrive.TextChanged
        ' Assigning Text moves the caret to the start, so its position is saved and restored to
        ' keep typing in place.
        Dim intCaret As Integer = txtDrive.SelectionStart
        txtDrive.Text = txtDrive.Text.ToUpper
        txtDrive.SelectionStart = intCaret
    End Sub
End Class
