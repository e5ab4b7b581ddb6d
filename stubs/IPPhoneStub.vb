' A stand-in for the IP phones, not a phone.
Imports System.IO
Imports System.Net

''' <summary>
''' Each folder under phones\ is named by a loopback address and holds that phone's pages. This
''' listens on port 80 of each address and answers GET /DeviceInformationX and GET /PortInformationX
''' with the folder's XML file, and 404 for anything else or for a page the phone does not have.
''' </summary>
Module IPPhoneStub

    Sub Main()
        Dim sPhones As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "phones")
        Dim objListener As New HttpListener

        For Each sFolder As String In Directory.GetDirectories(sPhones)
            objListener.Prefixes.Add("http://" & Path.GetFileName(sFolder) & ":80/")
        Next
        objListener.Start()
        Console.WriteLine("Serving the phones in " & sPhones)

        Do
            Dim objContext As HttpListenerContext = objListener.GetContext()
            Dim sPage As String = objContext.Request.Url.AbsolutePath.TrimStart("/"c)
            Dim sFile As String = Path.Combine(sPhones, objContext.Request.Url.Host, sPage & ".xml")

            If objContext.Request.HttpMethod = "GET" AndAlso (sPage = "DeviceInformationX" OrElse sPage = "PortInformationX") AndAlso File.Exists(sFile) Then
                Dim BytesOfContent As Byte() = File.ReadAllBytes(sFile)
                objContext.Response.ContentType = "text/xml"
                objContext.Response.OutputStream.Write(BytesOfContent, 0, BytesOfContent.Length)
            Else
                objContext.Response.StatusCode = 404
            End If
            objContext.Response.Close()
        Loop
    End Sub
End Module
