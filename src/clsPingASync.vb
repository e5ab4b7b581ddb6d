Imports System.Net.NetworkInformation

''' <summary>
''' Pings one address asynchronously. PingCompleted is raised on the thread that started the ping,
''' the main window's, and a successful reply hands the address to getValidIPs.
''' </summary>
Public Class clsPingASync

    Public Sub New(ByVal sIPAddress As String)
        Dim objPing As New Ping
        AddHandler objPing.PingCompleted, AddressOf PingCompleted
        ' One second, so the reply arrives within the two second wait before getInfo runs.
        objPing.SendAsync(sIPAddress, 1000, sIPAddress)
    End Sub

    Private Sub PingCompleted(ByVal sender As Object, ByVal e As PingCompletedEventArgs)
        If e.Error Is Nothing AndAlso e.Reply.Status = IPStatus.Success Then
            frmIPPhonePing.getValidIPs(e.UserState)
        End If
        CType(sender, Ping).Dispose()
    End Sub
End Class
