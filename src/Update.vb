Imports System.IO

''' <summary>
''' Update window. Compares the running ProductVersion with the newest published one (version.txt in
''' the repository) and, when that one is newer, replaces the running executable with the published
''' one: the old file is moved to "&lt;ProductName&gt;.old", which MainWindow_Load deletes after the restart.
''' </summary>
Public Class Update

    Dim locat As String = System.Reflection.Assembly.GetEntryAssembly().Location
    Dim MyDirectory As String = System.IO.Path.GetDirectoryName(locat)
    Dim NeueVersionVerfuegbar As Boolean

    Private Sub Update_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim NeuesteVersion As Version
        Using client As New System.Net.WebClient()
            NeuesteVersion = New Version(client.DownloadString(My.Settings.RepositoryUrl & "version.txt").Trim())
        End Using
        NeueVersionVerfuegbar = NeuesteVersion > New Version(ProductVersion)
        Label2.Text = ProductVersion
        Label4.Text = NeuesteVersion.ToString()
        If NeueVersionVerfuegbar Then
            Label5.Text = "Eine neue Version ist verfügbar."
        Else
            Label5.Text = "Der Launcher ist auf dem neuesten Stand."
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If NeueVersionVerfuegbar Then
            File.Move(locat, MyDirectory & "\" & Me.ProductName & ".old")
            My.Computer.Network.DownloadFile(My.Settings.RepositoryUrl & Me.ProductName & ".exe", locat)
            Application.Restart()
        Else
            MsgBox("Der Launcher ist auf dem neuesten Stand.")
        End If
    End Sub
End Class
