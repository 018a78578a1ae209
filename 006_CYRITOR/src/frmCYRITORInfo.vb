' Shows product and licence information: on load it reads server settings from an INI file beside
' the executable, connects the shared clsClient and shows the uppercased licensee. Paint draws a
' gradient background, and clicking CYRITOR opens a web page.
#Region "Namespaces"
Imports GarviLin.UniLibrary
Imports GarviLin.Client
#End Region

Public Class frmCYRITORInfo
    ''' <summary>
    ''' Hien thong tin ve phan mem
    ''' </summary>
    Private Sub frmCYRITORInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '======================================================
        'Kết nối tới servers, giữ kết nối
        Dim sIniFile As String = System.AppDomain.CurrentDomain.BaseDirectory & "EvreNiaSetup.ini"
        Dim o As New IniFile(sIniFile)
        Dim sSrvIP As String = o.ReadValue("EVRENIA_SERVER", "ServerIP")
        ' CInt throws if Port is missing or not numeric, which stops the load handler.
        Dim nPort As Integer = CInt(o.ReadValue("EVRENIA_SERVER", "Port"))
        Dim sHostname As String = o.ReadValue("EVRENIA_SERVER", "Hostname")

        clsClient = New EvreNiaClient()

        ' A non-empty ServerIP wins, and Hostname is used only when ServerIP is blank.
        If sSrvIP <> "" Then
            If clsClient.ConnectIP(sSrvIP, nPort) = False Then
            End If
        Else
            If clsClient.ConnectHostName(sHostname, nPort) = False Then
            End If
        End If
        ' This runs even when connecting fails, because the connect results are not acted on.
        txtLicensed.Text = clsClient.Licensed_To().ToUpper
        '======================================================

    End Sub

    ''' <summary>
    ''' ve gradient background
    ''' </summary>
    Private Sub frmCYRITORInfo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' An angle of 90 runs the gradient from top to bottom, from gBgColor1 to gBgColor2.
        Dim b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        ' A new brush is created on every paint, so it is released here.
        b.Dispose()
    End Sub

    ''' <summary>
    ''' xu ly su kien
    ''' </summary>
    Private Sub CYRITOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CYRITOR.Click
        Try
            ' A failure here is shown as a message instead of propagating.
            Process.Start("http://www.vendor.example")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

End Class
