' Wraps local host lookups and simple remote checks: the host name and IPv4 address, a file
' download through urlmon, an HTTP HEAD probe and an ICMP ping. DownloadFile relies on the two
' Windows API declarations in this class and clears the URL's cache entry before downloading.
Imports System.Net

Public Class ClasNet

    ''' <summary>
    ''' An intCaseId of 0 returns the host name. Any other value returns the host's IPv4 address.
    ''' </summary>
    Public Function GetHostNameAndIP(ByRef intCaseId As Int16) As String '获取本机名和IP地址
        Dim strHostName As String = System.Net.Dns.GetHostName
        If intCaseId = 0 Then
            Return strHostName
        Else
            ' First throws when the host has no IPv4 address, so that case reaches the caller as
            ' an exception.
            Return System.Net.Dns.GetHostEntry(strHostName).AddressList.First(Function(a) a.AddressFamily = Sockets.AddressFamily.InterNetwork).ToString
        End If
    End Function

    Public Function DownloadFile(ByVal strURL As String, ByVal strFile As String) As Boolean '下载文件
        ' Lets pending window messages run before the download blocks the calling thread.
        Application.DoEvents()

        DeleteUrlCacheEntry(strURL)

        Dim erro As Integer = URLDownloadToFile(0, strURL, strFile, 0, 0)
        ' URLDownloadToFile returns 0 on success; any other result gives False.
        If erro = 0 Then
            DownloadFile = True
        Else
            Return False
        End If
    End Function

    Public Function PingIpOrDomainName(ByVal strUrl As String, ByVal intTimeOut As Integer) As String 'Ping服务器
        Dim myHttpWebRequest As HttpWebRequest = Nothing
        Try
            myHttpWebRequest = WebRequest.CreateDefault(New Uri(strUrl))
            myHttpWebRequest.Method = "HEAD"
            myHttpWebRequest.Timeout = intTimeOut
            Dim myHttpWebResponse As HttpWebResponse = myHttpWebRequest.GetResponse()
            ' Returns the numeric status as text, such as "200"; error statuses and timeouts raise
            ' an exception whose message is returned instead, so callers compare against the
            ' code's text.
            PingIpOrDomainName = Convert.ToInt32(myHttpWebResponse.StatusCode).ToString
        Catch ex As Exception
            PingIpOrDomainName = ex.Message
        Finally
            If myHttpWebRequest IsNot Nothing Then
                myHttpWebRequest.Abort()
                myHttpWebRequest = Nothing
            End If
        End Try
    End Function

    Public Declare Function DeleteUrlCacheEntry Lib "Wininet.dll" Alias "DeleteUrlCacheEntryA" (ByVal lpszUrlName As String) As Integer

    Public Function PingIp(ByVal strIp As String, Optional ByVal dbTime As Double = 2000) As Boolean
        ' The timeout is in milliseconds; CInt rounds the Double to even, so 1500.5 becomes 1500.
        If My.Computer.Network.Ping(strIp, CInt(dbTime)) = True Then Return True
        Return False
    End Function

    Public Declare Function URLDownloadToFile Lib "urlmon" Alias "URLDownloadToFileA" (ByVal pCaller As Integer, ByVal szURL As String, _
    ByVal szFileName As String, ByVal dwReserved As Integer, ByVal lpfnCB As Integer) As Integer

End Class
