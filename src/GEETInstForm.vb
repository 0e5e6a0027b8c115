''' <summary>
''' The License Installation dialog: it downloads and installs a free temporary license, or activates a
''' definitive one with its key, through the license server that the LicenseServer setting names.
''' </summary>
Public Class GEETInstForm
    Inherits Form

    Friend WithEvents DownloadButton As New Button With {.Text = "Download a FREE TEMPORARY license", .Left = 12, .Top = 12, .Width = 260}
    Friend KeyLabel As New Label With {.Text = "License key:", .Left = 12, .Top = 52, .Width = 70}
    Friend KeyBox As New TextBox With {.Left = 82, .Top = 49, .Width = 190}
    Friend WithEvents ActivateButton As New Button With {.Text = "ACTIVATE a DEFINITIVE license", .Left = 12, .Top = 80, .Width = 260}
    Friend StatusLabel As New Label With {.Left = 12, .Top = 118, .Width = 260, .Height = 120}

    Public Sub New()
        Text = "License Installation"
        Controls.AddRange(New Control() {DownloadButton, KeyLabel, KeyBox, ActivateButton, StatusLabel})
    End Sub

    Private Sub DownloadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DownloadButton.Click
        InstallLicense("temporary")
    End Sub

    Private Sub ActivateButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActivateButton.Click
        If KeyBox.Text.Trim() = "" Then
            StatusLabel.Text = "Please enter your license key."
        Else
            InstallLicense("activate?key=" & Uri.EscapeDataString(KeyBox.Text.Trim()))
        End If
    End Sub

    ''' <summary>
    ''' Asks the license server for a license and saves the one that comes back beside the program.
    ''' </summary>
    Private Sub InstallLicense(ByVal request As String)
        Try
            Dim license As String = New WebClient().DownloadString(My.MySettings.Default.LicenseServer & request)
            Dim licenseFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GEETMultiSheet30.lic")
            File.WriteAllText(licenseFile, license)
            StatusLabel.Text = "The license is installed in " & licenseFile
        Catch ex As WebException
            StatusLabel.Text = ex.Message
        End Try
    End Sub

End Class
