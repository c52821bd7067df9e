Imports System.Web

''' <summary>
''' Posts one text message to several microblogging services at once, each signed in with a login
''' and password kept in a plain-text settings file in the current directory. On load the form
''' creates that file with placeholder entries if it is missing. On each send, myReloadSettings
''' re-reads the file, pulls every service's credentials and the interface language out of it
''' through getBetween, and swaps the user-facing strings to match. The send handler then posts, one
''' request at a time, to each service whose login and password are both non-empty, and gathers the
''' names of the services that failed into strErrMsg. StrLastUpdate and a marker text left in the
''' box make it refuse empty or repeated messages.
''' </summary>
Public Class Main

#Region "Global Variables"
    Dim StrTwitterBoyLanguage As String
    Dim StrTBLanguage As String
    Dim StrSlogan As String
    Dim StrUpdate As String
    ''' <summary>
    ''' Holds the last text that was actually sent, for the repeat check in Button1_Click. It starts
    ''' as "[NO SPAM]", so a first message matches it only if the user types exactly that.
    ''' </summary>
    Dim StrLastUpdate As String
    Dim myConfig As String
    Dim myConfigPath As String
    Dim strErrMsg As String
    ''' <summary>
    ''' The credential fields are filled only by myReloadSettings. An empty login or password makes
    ''' Button1_Click skip that service.
    ''' </summary>
    Dim twitterid As String
    Dim twitterpsd As String
    Dim jiwaideid As String
    Dim jiwaidepsd As String
    Dim zuosaid As String
    Dim zuosapsd As String
    Dim fanfouid As String
    Dim fanfoupsd As String
    Dim bubooid As String
    Dim buboopsd As String
    Dim diguid As String
    Dim digupsd As String
    ''' <summary>
    ''' Only used to build the window title in TextBox1_TextChanged.
    ''' </summary>
    Dim intCharCount As Integer
    ''' <summary>
    ''' These defaults are the same English strings that myReloadSettings sets for language "0".
    ''' Until that method runs, the UI shows them whatever the file says.
    ''' </summary>
    Dim strTBS01 = "Twitter doesn't mean Spam. You can not send empty message."
    Dim strTBS02 = "TwitterBoy Fair Use"
    Dim strTBS03 = "Twitter doesn't mean Spam. You can not send repeated messages."
    Dim strTBS04 = "[TwitterBoy] All Twittered."
    Dim strTBS05 = "Due to networks settings, TwitterBoy failed:"
    Dim strTBS06 = "Thanks for chossing TwitterBoy. Before posting any Twitter, you have to set up all accounts :)"
    Dim strTBS07 = "Sorry, TwitterBoy can not open this link."
    Dim strTBS08 = "&Settings"
#End Region

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        intCharCount = 0
        StrSlogan = ""
        StrLastUpdate = "[NO SPAM]"
        StrUpdate = ""
        Button2.Text = strTBS08
        ' The path is built from the process's current directory, so a different working directory
        ' means a different settings file.
        Me.myConfigPath = My.Computer.FileSystem.CurrentDirectory + "\TwitterBoy.Settings.xml"
        ' An existing file is left alone and not read here. Its credentials and language take
        ' effect only when myReloadSettings runs.
        If System.IO.File.Exists(myConfigPath) Then
        Else
            ' Writes placeholder credentials. Their values are non-empty, so a service still set
            ' to the placeholders is not skipped when sending.
            myGenerateDefaultSettings()
            MsgBox(strTBS06, MsgBoxStyle.Information, "TwitterBoy")
            Settings.Show()
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Any failure to start the link, including an exception raised inside VisitLink, ends
            ' up in this handler's message box.
            VisitLink("http://www.author.example/twitterboy/")
        Catch ex As Exception
            MsgBox(strTBS07, MsgBoxStyle.Critical, "TwitterBoy")
        End Try
    End Sub

    Private Sub VisitLink(ByVal strLink As String)
        ' Resets the visited state, so the link keeps its unvisited look after each click.
        LinkLabel1.LinkVisited = False
        ' Hands the string to the operating system shell, which opens it with the default handler.
        System.Diagnostics.Process.Start(strLink)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Re-applies the current-language label before opening the Settings form.
        Button2.Text = strTBS08
        Settings.Show()
    End Sub

    Public Sub myGenerateDefaultSettings()
        Me.myConfigPath = My.Computer.FileSystem.CurrentDirectory + "\TwitterBoy.Settings.xml"
        ' The existing file is deleted first, so that the writer opened below in append mode
        ' starts an empty file instead of adding a second copy of the sections.
        If Not System.IO.File.Exists(myConfigPath) Then
        Else
            My.Computer.FileSystem.DeleteFile(Me.myConfigPath)
        End If
        Dim sw As System.IO.StreamWriter
        sw = My.Computer.FileSystem.OpenTextFileWriter(Me.myConfigPath, True)
        ' The sections have no common root element. That is fine because they are read back by
        ' plain text search in myReloadSettings, not by an XML parser, so only the start and end
        ' tags matter.
        sw.WriteLine("<Twitter>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</Twitter>")

        sw.WriteLine("<Zuosa>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</Zuosa>")

        sw.WriteLine("<Jiwaide>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</Jiwaide>")

        sw.WriteLine("<digu>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</digu>")

        sw.WriteLine("<Fanfou>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</Fanfou>")

        sw.WriteLine("<Buboo>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</Buboo>")

        sw.WriteLine("<TwitterBoy>")
        ' A language value of 0 selects the English strings in myReloadSettings.
        sw.WriteLine(vbTab & "<language>0</language>")
        sw.WriteLine("</TwitterBoy>")
        sw.Close()
    End Sub

    ''' <summary>
    ''' Returns the text between the first occurrence of strStart and the first occurrence of
    ''' strEnd, or "" when either one is missing. For example, with "&lt;a&gt;xy&lt;/a&gt;",
    ''' "&lt;a&gt;", "&lt;/a&gt;": int1 = 1 and int2 = 6, so the result is Mid(text, 4, 6 - 1 - 3 =
    ''' 2), which is "xy".
    ''' </summary>
    Public Function getBetween(ByVal strText As String, ByVal strStart As String, ByVal strEnd As String)
        Dim int1, int2 As Integer
        int1 = InStr(strText, strStart)
        int2 = InStr(strText, strEnd)
        ' InStr returns 0 when a string is not found, so the product is nonzero only when both
        ' markers were found.
        If int1 * int2 Then
            getBetween = Mid(strText, int1 + Len(strStart), int2 - int1 - Len(strStart))
        Else
            getBetween = ""
        End If
    End Function

    Public Sub myReloadSettings()
        myConfig = My.Computer.FileSystem.ReadAllText(Me.myConfigPath)
        ' Each value is found in two steps: first the whole service section, then the field inside
        ' it. The second step is needed because every section uses the same <login> and <password>
        ' tags.
        StrTBLanguage = getBetween(getBetween(myConfig, "<TwitterBoy>", "</TwitterBoy>"), "<language>", "</language>")

        twitterid = getBetween(getBetween(myConfig, "<Twitter>", "</Twitter>"), "<login>", "</login>")
        twitterpsd = getBetween(getBetween(myConfig, "<Twitter>", "</Twitter>"), "<password>", "</password>")
        jiwaideid = getBetween(getBetween(myConfig, "<Jiwaide>", "</Jiwaide>"), "<login>", "</login>")
        jiwaidepsd = getBetween(getBetween(myConfig, "<Jiwaide>", "</Jiwaide>"), "<password>", "</password>")
        zuosaid = getBetween(getBetween(myConfig, "<Zuosa>", "</Zuosa>"), "<login>", "</login>")
        zuosapsd = getBetween(getBetween(myConfig, "<Zuosa>", "</Zuosa>"), "<password>", "</password>")
        fanfouid = getBetween(getBetween(myConfig, "<Fanfou>", "</Fanfou>"), "<login>", "</login>")
        fanfoupsd = getBetween(getBetween(myConfig, "<Fanfou>", "</Fanfou>"), "<password>", "</password>")
        bubooid = getBetween(getBetween(myConfig, "<Buboo>", "</Buboo>"), "<login>", "</login>")
        buboopsd = getBetween(getBetween(myConfig, "<Buboo>", "</Buboo>"), "<password>", "</password>")
        diguid = getBetween(getBetween(myConfig, "<digu>", "</digu>"), "<login>", "</login>")
        digupsd = getBetween(getBetween(myConfig, "<digu>", "</digu>"), "<password>", "</password>")

        ' The text read from the file is compared with the numbers 0 to 3. Any other value leaves
        ' the strings as they were.
        Select Case StrTBLanguage
            Case 0
                strTBS01 = "Twitter doesn't mean Spam. You can not send empty message."
                strTBS02 = "TwitterBoy Fair Use"
                strTBS03 = "Twitter doesn't mean Spam. You can not send repeated messages."
                strTBS04 = "[TwitterBoy] All Twittered."
                strTBS05 = "Due to networks settings, TwitterBoy failed:"
                strTBS06 = "Thanks for chossing TwitterBoy. Before posting any Twitter, you have to set up all accounts :)"
                strTBS07 = "Sorry, TwitterBoy can not open this link."
                strTBS08 = "&Settings"
            Case 1
                strTBS01 = "Twitter不等于垃圾邮件，您不能发送空信息。"
                strTBS02 = "请合理使用TwitterBoy"
                strTBS03 = "Twitter不等于垃圾邮件，您不能反复发送同样的信息。"
                strTBS04 = "[TwitterBoy] 全部发出：）"
                strTBS05 = "很抱歉，以下站点并没有发送成功："
                strTBS06 = "感谢您使用TwitterBoy，在您发布消息之前，您需要设定一下帐号：）"
                strTBS07 = "很抱歉，无法打开此链接。"
                strTBS08 = "设定(&S)"
            Case 2
                strTBS01 = "Twitter不等於垃圾郵件，您不能發送空資訊。"
                strTBS02 = "請合理使用TwitterBoy"
                strTBS03 = "Twitter不等於垃圾郵件，您不能反復發送同樣的資訊。"
                strTBS04 = "[TwitterBoy] 全部發出：）"
                strTBS05 = "很抱歉，以下站點並沒有發送成功："
                strTBS06 = "感謝您使用TwitterBoy，在您發佈消息之前，您需要設定一下帳號：）"
                strTBS07 = "很抱歉，無法打開此鏈結。"
                strTBS08 = "設定(&S)"
            Case 3
                strTBS01 = "Twitter ne signifie pas du spam. Vous ne pouvez pas envoyer de message vide."
                strTBS02 = "TwitterBoy Fair Use"
                strTBS03 = "Twitter ne signifie pas du spam. Vous ne pouvez pas envoyer des messages répétitifs."
                strTBS04 = "[TwitterBoy] Tous Twittered."
                strTBS05 = "En raison des paramètres de réseaux, TwitterBoy échoué:"
                strTBS06 = "Merci pour chossing TwitterBoy. Avant d'afficher toute Twitter, vous devez mettre en place tous les comptes:)"
                strTBS07 = "Désolé, TwitterBoy ne peut pas ouvrir ce lien."
                strTBS08 = "&Paramètres"
        End Select
        ' Re-labels the button right away, because strTBS08 has just changed.
        Button2.Text = strTBS08

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Len counts characters of the box text. For example, "hello" gives a title of "TwitterBoy
        ' (5)", and an empty box shows the plain title.
        intCharCount = Len(TextBox1.Text)
        If intCharCount <> 0 Then
            Me.Text = "TwitterBoy (" & intCharCount & ")"
        Else
            Me.Text = "TwitterBoy"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Settings are re-read on every send, so changes saved in the file are used without
        ' restarting.
        myReloadSettings()
        ' Disabled while the requests run, because each one blocks until its reply arrives.
        Button1.Enabled = False
        StrSlogan = "[author.example/tb]"
        StrUpdate = TextBox1.Text
        ' Cleared here because every failed service appends a line to it below.
        strErrMsg = ""

        If StrUpdate = "" Then
            'If not input text, exit sub.
            MsgBox(strTBS01, MsgBoxStyle.OkOnly, strTBS02)
        ElseIf StrUpdate <> strTBS04 And StrLastUpdate <> StrUpdate Then

            ' One request object is reused for every service. Each open call resets it for the
            ' next request.
            Dim objXMLHTTP As Object
            'Prepare to send it.
            'Twitter
            objXMLHTTP = CreateObject("MSXML2.XMLHTTP")


            If twitterid <> "" And twitterpsd <> "" Then
                Try
                    ' The False argument makes the call synchronous, so status can be read right
                    ' after send. The login and password are passed to open as the request's
                    ' credentials.
                    objXMLHTTP.open("POST", "http://twitter.com/statuses/update.xml", False, twitterid, twitterpsd)
                    objXMLHTTP.setRequestHeader("Content-type", "application/x-www-form-urlencoded")
                    objXMLHTTP.send("source=TwitterBoy" + "&status=" + HttpUtility.UrlEncode(StrUpdate))
                    ' A non-200 reply and a thrown exception are treated the same way: the service
                    ' name is appended on a new line.
                    If objXMLHTTP.status <> 200 Then strErrMsg += vbNewLine + " Twitter"
                Catch ex As Exception
                    strErrMsg += vbNewLine + " Twitter"
                End Try
            End If


            If jiwaideid <> "" And jiwaidepsd <> "" Then
                Try
                    objXMLHTTP.open("POST", "http://api.jiwai.de/statuses/update.xml", False, jiwaideid, jiwaidepsd)
                    objXMLHTTP.setRequestHeader("Content-type", "application/x-www-form-urlencoded")
                    ' This service gets the partner parameter instead of the source parameter the
                    ' others use.
                    objXMLHTTP.send("idPartner=10036" + "&status=" + HttpUtility.UrlEncode(StrUpdate))
                    If objXMLHTTP.status <> 200 Then strErrMsg += vbNewLine + " Jiwai.de"
                Catch ex As Exception
                    strErrMsg += vbNewLine + " Jiwai.de"
                End Try
            End If

            If zuosaid <> "" And zuosapsd <> "" Then
                Try
                    objXMLHTTP.open("POST", "http://api.zuosa.com/statuses/update.xml", False, zuosaid, zuosapsd)
                    objXMLHTTP.setRequestHeader("Content-type", "application/x-www-form-urlencoded")
                    objXMLHTTP.send("source=TwitterBoy" + "&status=" + HttpUtility.UrlEncode(StrUpdate))
                    If objXMLHTTP.status <> 200 Then strErrMsg += vbNewLine + " Zuosa"
                Catch ex As Exception
                    strErrMsg += vbNewLine + " Zuosa"
                End Try
            End If

            If fanfouid <> "" And fanfoupsd <> "" Then
                Try
                    objXMLHTTP.open("POST", "http://api.fanfou.com/statuses/update.xml", False, fanfouid, fanfoupsd)
                    objXMLHTTP.setRequestHeader("Content-type", "application/x-www-form-urlencoded")
                    objXMLHTTP.send("source=TwitterBoy" + "&status=" + HttpUtility.UrlEncode(StrUpdate))
                    If objXMLHTTP.status <> 200 Then strErrMsg += vbNewLine + " Fanfou"
                Catch ex As Exception
                    strErrMsg += vbNewLine + " Fanfou"
                End Try
            End If

            If bubooid <> "" And buboopsd <> "" Then
                Try
                    objXMLHTTP.open("POST", "http://api.buboo.tw/update.xml", False, bubooid, buboopsd)
                    objXMLHTTP.setRequestHeader("Content-type", "application/x-www-form-urlencoded")
                    ' Only this request adds StrSlogan to the text, and it sends the text as
                    ' "message".
                    objXMLHTTP.send("source=TwitterBoy" + "&message=" + HttpUtility.UrlEncode(StrUpdate + StrSlogan))
                    If objXMLHTTP.status <> 200 Then strErrMsg += vbNewLine + " Buboo"
                Catch ex As Exception
                    strErrMsg += vbNewLine + " Buboo"
                End Try
            End If

            If diguid <> "" And digupsd <> "" Then
                Try
                    objXMLHTTP.open("POST", "http://api.digu.com/statuses/update.xml", False, diguid, digupsd)
                    objXMLHTTP.setRequestHeader("Content-type", "application/x-www-form-urlencoded")
                    ' This request sends the text as "content".
                    objXMLHTTP.send("source=TwitterBoy" + "&content=" + HttpUtility.UrlEncode(StrUpdate))
                    If objXMLHTTP.status <> 200 Then strErrMsg += vbNewLine + " Digu"
                Catch ex As Exception
                    strErrMsg += vbNewLine + " Digu"
                End Try
            End If

            objXMLHTTP = Nothing

            TextBox1.Text = strTBS04
            ' Recorded even when some services failed, so sending the same text again afterwards
            ' is refused as a repeat.
            StrLastUpdate = StrUpdate

            ' Lists every failed service under the localized heading. Nothing is shown when all of
            ' them succeeded.
            If strErrMsg <> "" Then
                'Reporting stack of twittered broadcating and error, and reset the state of main window.
                MsgBox(strTBS05 + strErrMsg, MsgBoxStyle.Critical, "TwitterBoy")
            End If

        Else
            MsgBox(strTBS03, MsgBoxStyle.OkOnly, strTBS02)
        End If

        ' These steps run on every path, whether the message was sent, was empty or was a repeat.
        ' They restore the button and the plain title and leave the text selected for retyping.
        Button1.Enabled = True
        Me.Text = "TwitterBoy"
        TextBox1.Focus()
        TextBox1.SelectAll()

    End Sub

    ''' <summary>
    ''' Posts strTwitter to one service, chosen by a case-insensitive name, using its own request
    ''' object. It appends the service name to the shared strErrMsg when the reply is not 200 or the
    ''' call throws, so a caller must clear strErrMsg before a batch.
    ''' </summary>
    Private Sub mySendTwitter(ByVal strSite As String, ByVal strTwitter As String, ByVal strUserID As String, ByVal strUserPSD As String)
        Dim objXMLHTTP As Object
        Dim StrPostSite As String = ""
        Dim StrPostPara As String = ""
        ' For a name that matches no case, StrPostSite stays "". The open call is then expected to
        ' fail, and the failure is recorded.
        Select Case LCase(strSite)
            Case "jiwaide"
                StrPostSite = "http://api.jiwai.de/statuses/update.xml"
                StrPostPara = "idPartner=10036" + "&status=" + HttpUtility.UrlEncode(strTwitter)
            Case "twitter"
                StrPostSite = "http://twitter.com/statuses/update.xml"
                StrPostPara = "source=TwitterBoy" + "&status=" + HttpUtility.UrlEncode(strTwitter)
            Case "zuosa"
                StrPostSite = "http://api.zuosa.com/statuses/update.xml"
                StrPostPara = "source=TwitterBoy" + "&status=" + HttpUtility.UrlEncode(strTwitter)
            Case "fanfou"
                StrPostSite = "http://api.fanfou.com/statuses/update.xml"
                StrPostPara = "source=TwitterBoy" + "&status=" + HttpUtility.UrlEncode(strTwitter)
            Case "digu"
                StrPostSite = "http://digu.com/api/message_create_xml"
                StrPostPara = "source=TwitterBoy" + "&status=" + HttpUtility.UrlEncode(strTwitter)
            Case "buboo"
                StrPostSite = "http://api.buboo.tw/update.xml"
                ' As in Button1_Click, this service gets StrSlogan added to the text. Its value is
                ' whatever the last send set, or "" before any send.
                StrPostPara = "source=TwitterBoy" + "&message=" + HttpUtility.UrlEncode(strTwitter + StrSlogan)

        End Select
        objXMLHTTP = CreateObject("MSXML2.XMLHTTP")
        Try
            objXMLHTTP.open("POST", StrPostSite, False, strUserID, strUserPSD)
            objXMLHTTP.setRequestHeader("Content-type", "application/x-www-form-urlencoded")
            objXMLHTTP.send(StrPostPara)
            ' The error line uses strSite as it was passed in, not lower-cased.
            If objXMLHTTP.status <> 200 Then strErrMsg = strErrMsg + vbNewLine + " " + strSite
        Catch ex As Exception
            strErrMsg = strErrMsg + vbNewLine + " " + strSite
        End Try
        objXMLHTTP = Nothing

    End Sub
End Class
