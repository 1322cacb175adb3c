' Installs, opens, starts and clears the cache of a game client kept in two fixed folders, one per
' channel, through one click handler per action and channel. Install downloads the client
' executable and a config file from base URLs read from application settings. Start launches that
' executable with elevation, and the cache buttons delete its cache subfolder recursively. On load
' the form checks for a network and removes a leftover ".old" file beside the running program.
Imports System.IO

''' <summary>
''' Launcher form. Every client path is fixed under C:\altV-Brivifen, with one "stable" and one "dev"
''' folder; the install, cache and start buttons each act on one of them.
''' </summary>
Public Class MainWindow

    ''' <summary>
    ''' Location of the entry assembly; its folder is used only to find the ".old" file on load.
    ''' </summary>
    Dim locat As String = System.Reflection.Assembly.GetEntryAssembly().Location
    Dim MyDirectory As String = System.IO.Path.GetDirectoryName(locat)

    Private Sub MainWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Application.Exit does not leave this handler, so the lines below still run before the
        ' application closes.
        If My.Computer.Network.IsAvailable = False Then
            MsgBox("Ich finde kein Internet...")
            Application.Exit()
        End If
        ToolStripStatusLabel2.Text = ProductVersion
        ' The path is the program folder plus the product name plus ".old", so a product named
        ' "Launcher" gives "<folder>\Launcher.old"; it is deleted on every start where it exists.
        If File.Exists(MyDirectory & "\" & Me.ProductName & ".old") Then
            File.Delete(MyDirectory & "\" & Me.ProductName & ".old")
        End If

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If Directory.Exists("C:\altV-Brivifen\stable") Then
            Process.Start("explorer", "C:\altV-Brivifen\stable")
        Else
            MsgBox("altV Stable konnte nicht gefunden werden. Bitte führe die Installation aus!")
        End If
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        If Directory.Exists("C:\altV-Brivifen\dev") Then
            Process.Start("explorer", "C:\altV-Brivifen\dev")
        Else
            MsgBox("altV Dev konnte nicht gefunden werden. Bitte führe die Installation aus!")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Install runs only when the folder is missing; if it already exists the click does
        ' nothing and shows no message.
        If Not Directory.Exists("C:\altV-Brivifen\stable") Then
            Try
                Directory.CreateDirectory("C:\altV-Brivifen\stable")
            Catch ex As Exception
                ' The retry deletes the folder with all contents and creates it once more; if that
                ' also fails, the exception leaves the handler.
                My.Computer.FileSystem.DeleteDirectory("C:\altV-Brivifen\stable", FileIO.DeleteDirectoryOption.DeleteAllContents)
                Directory.CreateDirectory("C:\altV-Brivifen\stable")
            End Try
            ' DownloadFile blocks the UI thread until each file is written. If a download fails,
            ' the folder is removed again, so that a later install can repeat it.
            Try
                ' The relative path is appended with no separator, so both URL settings must end
                ' in a slash.
                My.Computer.Network.DownloadFile(My.Settings.ClientServerUrl & "client/stable/x64_win32/altv.exe", "C:\altV-Brivifen\stable\altv.exe")
                My.Computer.Network.DownloadFile(My.Settings.RepositoryUrl & "CONFIG/stable/altv.cfg", "C:\altV-Brivifen\stable\altv.cfg")
            Catch ex As Exception
                ' Removes the whole folder, including an executable that was already downloaded
                ' when only the config failed, so the next click starts over.
                Directory.Delete("C:\altV-Brivifen\stable", True)
                MsgBox("altV Stable konnte nicht installiert werden: " & ex.Message)
                Exit Sub
            End Try
            MsgBox("altV Stable Wurde Installiert.")
            ' Only the stable install opens the folder in Explorer afterwards.
            Process.Start("explorer", "C:\altV-Brivifen\stable")
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the stable install, using the dev folder and the dev paths on both servers.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If Not Directory.Exists("C:\altV-Brivifen\dev") Then
            Try
                Directory.CreateDirectory("C:\altV-Brivifen\dev")
            Catch ex As Exception
                My.Computer.FileSystem.DeleteDirectory("C:\altV-Brivifen\dev", FileIO.DeleteDirectoryOption.DeleteAllContents)
                Directory.CreateDirectory("C:\altV-Brivifen\dev")
            End Try
            Try
                My.Computer.Network.DownloadFile(My.Settings.ClientServerUrl & "client/dev/x64_win32/altv.exe", "C:\altV-Brivifen\dev\altv.exe")
                My.Computer.Network.DownloadFile(My.Settings.RepositoryUrl & "CONFIG/dev/altv.cfg", "C:\altV-Brivifen\dev\altv.cfg")
            Catch ex As Exception
                Directory.Delete("C:\altV-Brivifen\dev", True)
                MsgBox("altV Dev konnte nicht installiert werden: " & ex.Message)
                Exit Sub
            End Try
            MsgBox("altV DEV Wurde Installiert.")
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Deletes the cache folder and everything in it; only its presence is checked first.
        If Directory.Exists("C:\altV-Brivifen\stable\cache") Then
            Directory.Delete("C:\altV-Brivifen\stable\cache", True)
            MsgBox("Der Stable Cache Ordner wurde erfolgreich gelöscht.")
        Else
            MsgBox("Der Cache Ordner wurde nicht gefunden.")
        End If
        End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Directory.Exists("C:\altV-Brivifen\dev\cache") Then
            Directory.Delete("C:\altV-Brivifen\dev\cache", True)
            MsgBox("Der Dev Cache Ordner wurde erfolgreich gelöscht.")
        Else
            MsgBox("Der Dev Cache Ordner wurde nicht gefunden.")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim info As New ProcessStartInfo()
        ' Only the executable is checked; a missing config file does not block the start.
        If File.Exists("C:\altV-Brivifen\stable\altv.exe") Then
            info.UseShellExecute = True
            info.WorkingDirectory = "C:\altV-Brivifen\stable\"
            info.FileName = "altv.exe"
            ' The "runas" verb takes effect only because UseShellExecute is True, and it asks
            ' Windows for elevation.
            info.Verb = "runas"

            ' If the user declines the elevation prompt, Process.Start throws ERROR_CANCELLED (1223)
            ' and nothing is started.
            Try
                ' Win32 errors other than a cancelled prompt, and any other exception, leave the
                ' handler.
                Process.Start(info)
            Catch ex As ComponentModel.Win32Exception When ex.NativeErrorCode = 1223
            End Try
        Else
            MsgBox("altV Stable nicht gefunden. Bitte starte die Installation.")
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim info As New ProcessStartInfo()
        If File.Exists("C:\altV-Brivifen\dev\altv.exe") Then
            info.UseShellExecute = True
            info.WorkingDirectory = "C:\altV-Brivifen\dev\"
            info.FileName = "altv.exe"
            info.Verb = "runas"

            Try
                ' Same elevated start as stable, with the dev folder as working directory.
                Process.Start(info)
            Catch ex As ComponentModel.Win32Exception When ex.NativeErrorCode = 1223
            End Try
        Else
            MsgBox("altV Dev nicht gefunden. Bitte starte die Installation.")
        End If
    End Sub

    Private Sub ToolStripStatusLabel3_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel3.Click
        ' Shows the Update form's default instance without blocking, so repeated clicks reuse the
        ' same form.
        My.Forms.Update.Show()
    End Sub
End Class
