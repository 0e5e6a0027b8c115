''' <summary>
''' One test a job, against the license server stand-in in stubs/. The Windows Forms tests stay in this one
''' class: Mono crashes on forms shown from parallel test classes.
''' </summary>
Public Class GEETInstFormTests

    Private shown As Form

    Private Sub CloseDialog(ByVal sender As Object, ByVal e As EventArgs)
        If shown Is Nothing AndAlso Application.OpenForms.Count > 0 Then
            shown = Application.OpenForms(0)
            shown.Close()
        End If
    End Sub

    <Fact()> _
    Public Sub MainOpensTheDialogAndReturnsOnceItIsClosed()
        AddHandler Application.Idle, AddressOf CloseDialog
        GEETLicenseInst.Main(New String() {})
        RemoveHandler Application.Idle, AddressOf CloseDialog
        Assert.IsType(Of GEETInstForm)(shown)
        shown.Dispose()
    End Sub

    <Fact()> _
    Public Sub DownloadShowsTheServersRefusal()
        Using form As New GEETInstForm
            form.Show()
            form.DownloadButton.PerformClick()
            Assert.Contains("(403)", form.StatusLabel.Text)
        End Using
    End Sub

    <Fact()> _
    Public Sub ActivateAsksForTheKeyThenShowsTheServersRefusal()
        Using form As New GEETInstForm
            form.Show()
            form.ActivateButton.PerformClick()
            Assert.Equal("Please enter your license key.", form.StatusLabel.Text)
            form.KeyBox.Text = "ABCD-1234"
            form.ActivateButton.PerformClick()
            Assert.Contains("(403)", form.StatusLabel.Text)
        End Using
    End Sub

End Class
