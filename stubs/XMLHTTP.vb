' Stand-in for MSXML2.XMLHTTP, the Windows component that Main creates with CreateObject to send
' each post. It is compiled into the program and found by its ProgId; it holds only the members
' that Main calls and makes the real HTTP request through System.Net.
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Text

<ProgId("MSXML2.XMLHTTP")>
Public Class XMLHTTP
    Dim myRequest As HttpWebRequest
    Public status As Integer

    Public Sub open(ByVal strMethod As String, ByVal strUrl As String, Optional ByVal blnAsync As Boolean = True, Optional ByVal strUser As String = Nothing, Optional ByVal strPassword As String = Nothing)
        myRequest = WebRequest.Create(strUrl)
        myRequest.Method = strMethod
        If strUser IsNot Nothing Then
            myRequest.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(strUser & ":" & strPassword))
        End If
    End Sub

    Public Sub setRequestHeader(ByVal strName As String, ByVal strValue As String)
        If LCase(strName) = "content-type" Then
            myRequest.ContentType = strValue
        Else
            myRequest.Headers(strName) = strValue
        End If
    End Sub

    ' A connection that fails throws, as the component does; an HTTP error status does not, and
    ' is left in status.
    Public Sub send(Optional ByVal strBody As String = "")
        Dim bytBody() As Byte = Encoding.UTF8.GetBytes(strBody)
        myRequest.ContentLength = bytBody.Length
        Using stream = myRequest.GetRequestStream()
            stream.Write(bytBody, 0, bytBody.Length)
        End Using
        Try
            Using response As HttpWebResponse = myRequest.GetResponse()
                status = response.StatusCode
            End Using
        Catch ex As WebException When ex.Response IsNot Nothing
            status = CType(ex.Response, HttpWebResponse).StatusCode
            ex.Response.Close()
        End Try
    End Sub
End Class
