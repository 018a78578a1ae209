Imports System.IO

Public Class frmUpdate

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#Region "   Global Variables"


    ''' <summary>
    ''' Holds the relative file names read from the server list in Load. The list box shows them and
    ''' cmdStart_Click downloads them; the field stays Nothing if Load fails before creating it.
    ''' </summary>
    Dim fname As ArrayList
    ''' <summary>
    ''' Base URL from the local setup ini; every download appends "/" plus a relative name to it.
    ''' </summary>
    Dim url As String
    ''' <summary>
    ''' Name of a file in the application's base directory, started with Shell after a successful
    ''' update.
    ''' </summary>
    Dim RunFile As String
    ''' <summary>
    ''' Version read from the server list; it is written to the local ini only after every listed
    ''' file has been moved into place.
    ''' </summary>
    Dim VersionID_new As String
    ''' <summary>
    ''' Set to True only at the end of a successful cmdStart_Click; frmUpdate_Closed checks it.
    ''' </summary>
    Dim Updated As Boolean = False

#End Region

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub


    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim uIni As New IniFile(AppDomain.CurrentDomain.BaseDirectory + "EvreNiaSetup.ini")
            url = uIni.ReadValue("EVRENIA_UPDATE", "URL")
            RunFile = uIni.ReadValue("EVRENIA_UPDATE", "RunFile")
            Dim upFile As String = AppDomain.CurrentDomain.BaseDirectory + "EvreNiaServerUpdate.txt"
            ' Fetches the server list into the base directory; Download is called repeatedly until
            ' the downloader reports completion.
            Dim dwn As New HttpDownload.HttpDownload(url + "/EvreNiaServerUpdate.txt", upFile)
            Do
                dwn.Download()
            Loop Until dwn.Download_complete
            uIni = New IniFile(upFile)
            fname = New ArrayList
            VersionID_new = uIni.ReadValue("EVRENIA_UPDATE", "VersionID")
            ' Keys file0 to file19 are read in order and empty values are skipped, so at most 20
            ' files are listed and gaps are allowed; e.g. file0="a.dll", file1 empty,
            ' file2="b.exe" gives a.dll, b.exe.
            Dim s As String = uIni.ReadValue("EVRENIA_UPDATE", "file0")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file1")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file2")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file3")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file4")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file5")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file6")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file7")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file8")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file9")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file10")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file11")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file12")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file13")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file14")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file15")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file16")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file17")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file18")
            If s <> "" Then fname.Add(s)
            s = uIni.ReadValue("EVRENIA_UPDATE", "file19")
            If s <> "" Then fname.Add(s)
            lstFile.DataSource = fname
            ' The list file is removed once its contents are in fname.
            File.Delete(upFile)
        Catch ex As Exception
            ' A failure anywhere above only shows the message, and the form stays open.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Handler for the downloader's update_download_size event; a value outside 0 to
    ''' prgDownload.Maximum makes the ProgressBar throw.
    ''' </summary>
    Private Sub update_progress(ByVal val As Int32)
        prgDownload.Value = val
    End Sub
    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Try
            ' Files are handled one at a time in list order; an exception ends the loop, so
            ' earlier files are already replaced, later ones are untouched and the version is not
            ' written.
            For i As Integer = 0 To fname.Count - 1
                Dim url_file As String = url + "/" + fname(i)
                Dim savefile As String = fname(i)
                ' Only the last path segment is kept, splitting on either slash, so every file
                ' lands in the base directory; e.g. "bin/sub/a.dll" is saved as base directory +
                ' "a.dll".
                Dim parts As String() = savefile.Split(New Char() {"/"c, "\"c})
                savefile = AppDomain.CurrentDomain.BaseDirectory + parts(parts.Length - 1)
                ' The download goes to name + ".tmp", so the existing file is replaced only after
                ' a complete download.
                Dim dwn As New HttpDownload.HttpDownload(url_file, savefile & ".tmp")
                filenameLabel.Text = "Tên file : " + url_file
                filesizeLabel.Text = "Dung lượng : " + Format(dwn.File_Size, "###,###").ToString
                prgDownload.Maximum = dwn.File_Size
                AddHandler dwn.update_download_size, AddressOf update_progress
                Do
                    dwn.Download()
                Loop Until dwn.Download_complete
                If (File.Exists(savefile)) Then
                    ' Setting the attributes to Archive alone clears ReadOnly, so Kill can delete
                    ' the old file.
                    File.SetAttributes(savefile, IO.FileAttributes.Archive)
                    Kill(savefile)
                End If
                ' File.Move throws if the target exists, which is why the old file is deleted
                ' first.
                File.Move(savefile & ".tmp", savefile)
            Next
            MsgBox("Bạn đã cập nhật thành công phiên bản mới nhất !", MsgBoxStyle.Information, "Update Version")
            Dim ini As New IniFile(AppDomain.CurrentDomain.BaseDirectory & "EvreNiaSetup.ini")
            ini.WriteValue("EVRENIA_UPDATE", "VersionID", VersionID_new)
            Updated = True
            Shell(AppDomain.CurrentDomain.BaseDirectory.ToString + RunFile)
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' If no update finished, removes the list file in case Load did not reach its own delete.
    ''' </summary>
    Private Sub frmUpdate_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If (Not Updated) Then
            File.Delete(AppDomain.CurrentDomain.BaseDirectory & "EvreNiaServerUpdate.txt")
        End If
    End Sub

    Private Sub frmUpdate_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)
        ' Fills the form with a vertical (90°) gradient between two semi-transparent blues; Using
        ' disposes the brush on every paint.
        Using b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.FromArgb(100, 0, 102, 204), Color.FromArgb(100, 153, 204, 255), 90)
            e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

End Class
