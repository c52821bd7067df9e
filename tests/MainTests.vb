Imports System.IO
Imports System.Net
Imports System.Threading.Tasks
Imports TwitterBoy.My

Public Class MainTests
    ''' <summary>
    ''' This is the file to which the ServiceStandIn program appends a host, login and text line for
    ''' each accepted post. If the variable is unset, File.Exists gives False and Post returns no
    ''' lines.
    ''' </summary>
    Private Shared ReadOnly Record As String = Environment.GetEnvironmentVariable("STANDIN_RECORD")

    <Fact>
    Public Sub FirstStartWritesDefaultsWelcomesAndOpensSettings()
        Fresh(showMain:=False)
        Dim shownLogin As String = Nothing
        Run(Sub()
                ' EntryPoint.Invoke blocks in the program's message loop. This timer ticks on that
                ' loop, so it can record the login box once Settings shows and then close Main to
                ' let Invoke return.
                Dim watch As New Windows.Forms.Timer With {.Interval = 100}
                AddHandler watch.Tick, Sub()
                                           If MyProject.Forms.Settings.Visible Then
                                               watch.Stop()
                                               shownLogin = MyProject.Forms.Settings.TextBox1.Text
                                               MyProject.Forms.Main.Close()
                                           End If
                                       End Sub
                watch.Start()
                GetType(TwitterBoy.Main).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                watch.Dispose()
            End Sub)
        Assert.Equal({"Thanks for chossing TwitterBoy. Before posting any Twitter, you have to set up all accounts :)"}, Messages)
        Assert.Equal("Your login name", shownLogin)
        Dim written As String = File.ReadAllText(SettingsFile)
        ' The file is written with CRLF line ends, while the expected text uses vbLf.
        Assert.Contains("<Twitter>" & vbLf & vbTab & "<login>Your login name</login>", written.Replace(vbCrLf, vbLf))
        Assert.Contains("<language>0</language>", written)
    End Sub

    <Fact>
    Public Sub TitleCountsCharacters()
        Fresh(Language(0))
        Run(Sub()
                MyProject.Forms.Main.TextBox1.Text = "hello"
                ' The title is expected as "TwitterBoy (n)" with n the text length, so "hello"
                ' gives 5, and empty text gives no count.
                Assert.Equal("TwitterBoy (5)", MyProject.Forms.Main.Text)
                MyProject.Forms.Main.TextBox1.Text = ""
                Assert.Equal("TwitterBoy", MyProject.Forms.Main.Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' Returns only the lines this post added: with 4 lines before and 7 after, it returns the last
    ''' 3. The record is read right after Run, so every request has to finish inside the click
    ''' handler.
    ''' </summary>
    Private Shared Function Post(ByVal text As String) As String()
        Dim before As Integer = If(File.Exists(Record), File.ReadAllLines(Record).Length, 0)
        Run(Sub()
                MyProject.Forms.Main.TextBox1.Text = text
                MyProject.Forms.Main.Button1.PerformClick()
            End Sub)
        Return If(File.Exists(Record), File.ReadAllLines(Record).Skip(before).ToArray(), {})
    End Function

    <Fact>
    Public Sub PostReachesEveryCompleteAccountThenRefusesTheRepeat()
        ' Fanfou's password is empty, so only three of the four accounts are expected, in the
        ' order Twitter, Buboo, digu. The Chinese text, "&", "+" and "%" must pass through the
        ' form encoding unchanged.
        Fresh(Account("Twitter", "alice", "pw1") & Account("Buboo", "bob", "pw2") & Account("digu", "carol", "pw3") & Account("Fanfou", "dave", "") & Language(0))
        Assert.Equal({"twitter.com" & vbTab & "alice" & vbTab & "你好 R&D + 100% TwitterBoy",
                      "api.buboo.tw" & vbTab & "bob" & vbTab & "你好 R&D + 100% TwitterBoy[author.example/tb]",
                      "api.digu.com" & vbTab & "carol" & vbTab & "你好 R&D + 100% TwitterBoy"}, Post("你好 R&D + 100% TwitterBoy"))
        Run(Sub() Assert.Equal("[TwitterBoy] All Twittered.", MyProject.Forms.Main.TextBox1.Text))
        Assert.Empty(Messages)

        ' The repeat is refused before any request goes out, so nothing reaches the record.
        Assert.Empty(Post("你好 R&D + 100% TwitterBoy"))
        Assert.Equal({"Twitter doesn't mean Spam. You can not send repeated messages."}, Messages)
    End Sub

    <Fact>
    Public Sub EmptyMessageIsRefused()
        Fresh(Account("Twitter", "alice", "pw1") & Language(0))
        Assert.Empty(Post(""))
        Assert.Equal({"Twitter doesn't mean Spam. You can not send empty message."}, Messages)
    End Sub

    ''' <summary>
    ''' WebRequest.Create gives each request the default proxy, so swapping it routes every post
    ''' through proxyAddress. Finally restores the old proxy even if Post throws.
    ''' </summary>
    Private Shared Sub PostThrough(ByVal proxyAddress As String, ByVal text As String)
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy(proxyAddress)
        Try
            Post(text)
        Finally
            WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Public Sub UnreachableOrRefusingServicesAreNamed()
        Fresh(Account("Twitter", "alice", "pw1") & Account("Zuosa", "bob", "pw2") & Account("digu", "carol", "pw3") & Language(0))
        ' The message has one line per failed service, each after a CRLF and a space, and the digu
        ' section is named "Digu".
        Dim named As String = "Due to networks settings, TwitterBoy failed:" & vbCrLf & " Twitter" & vbCrLf & " Zuosa" & vbCrLf & " Digu"
        ' Nothing is expected to listen on port 1 of the loopback address, so every connection
        ' fails.
        PostThrough("http://127.0.0.1:1", "nobody hears this")
        Assert.Equal({named}, Messages)

        ' Services that answer with an error status, as for a wrong password, are named too.
        Dim port As Integer = New Uri(Environment.GetEnvironmentVariable("http_proxy")).Port + 1
        ' The port is one above the http_proxy port, so it differs from the one the ServiceStandIn
        ' program listens on.
        Using refusing As New HttpListener()
            refusing.Prefixes.Add("http://*:" & port & "/")
            refusing.Start()
            ' GetContext blocks, so a background task sends the three answers, one 401 per
            ' account, while Post runs on the UI thread. Wait returns only after the third answer.
            Dim answering = Task.Run(Sub()
                                         For i = 1 To 3
                                             Dim context = refusing.GetContext()
                                             context.Response.StatusCode = 401
                                             context.Response.Close()
                                         Next
                                     End Sub)
            PostThrough("http://127.0.0.1:" & port, "wrong passwords")
            answering.Wait()
        End Using
        ' Fresh is not called between the two posts, so Messages holds both lists.
        Assert.Equal({named, named}, Messages)
    End Sub

    <Fact>
    Public Sub HomeLinkEndsInOwnMessage()
        Fresh(Language(0))
        ' The test expects the program's own message here rather than an exception.
        Run(Sub() ClickLink(MyProject.Forms.Main.LinkLabel1))
        Assert.Equal({"Sorry, TwitterBoy can not open this link."}, Messages)
    End Sub
End Class
