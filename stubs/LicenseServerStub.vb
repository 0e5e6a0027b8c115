''' <summary>
''' Stand-in for the license server, which can't be had here: it listens on the LicenseServer setting's
''' default address and refuses every request with HTTP 403 and a reason.
''' </summary>
Module LicenseServerStub

    Sub Main()
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://localhost:8080/")
        listener.Start()
        Do
            Dim response As HttpListenerResponse = listener.GetContext().Response
            response.StatusCode = 403
            response.StatusDescription = "No license is granted by this stand-in"
            response.Close()
        Loop
    End Sub

End Module
