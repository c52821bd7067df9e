''' <summary>
''' Loads account logins, passwords and a language index from the tag-delimited text file
''' TwitterBoy.Settings.xml in the current directory into this settings form, and writes them back.
''' On load, a file of placeholder values is first created through myGenerateDefaultSettings if none
''' exists; the file is then read with nested getBetween calls to fill the textboxes and pick the
''' language in ComboBox1. Changing the combo selection runs myTranslate, which relabels the form.
''' Save clears placeholder text, rewrites the file through mySaveAllSettings and then calls
''' Main.myReloadSettings, while Cancel only calls Main.myReloadSettings. StrTBLanguage is the state
''' shared by Load, the combo handler, myTranslate and the save.
''' </summary>
Public Class Settings
    Dim StrTwitterBoyLanguage As String
    ''' <summary>
    ''' Holds the language as the text of a ComboBox1 index, such as "0". It is read from the file
    ''' in Load, set by the combo handler, switched on in myTranslate and written back by
    ''' mySaveAllSettings, so all four must agree on the index order of the combo items.
    ''' </summary>
    Dim StrTBLanguage As String

    ''' <summary>
    ''' Whole text of the settings file as read in Load; every account and language value is cut out
    ''' of this one string.
    ''' </summary>
    Dim myConfig As String


    ''' <summary>
    ''' Recomputed from the current directory by each method that touches the file, so the file
    ''' follows the process working directory rather than any fixed folder.
    ''' </summary>
    Dim myConfigPath As String
    ''' <summary>
    ''' Per-account values parsed in Load; they are used only to fill the textboxes, and saving
    ''' reads the textboxes directly, not these fields.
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

    '----------------------------------------------------------------------------Localized Strings
    Dim strTBS01 = "Config file ""TwitterBoy.Settings.xml"" does not exist. Read help file or check tbhome.example/TwitterBoy for more help."
    ''' <summary>
    ''' These initial English texts are the only ones in place while Load runs; myTranslate
    ''' overwrites them once a combo index is selected.
    ''' </summary>
    Dim strTBS02 = "Accounts"
    Dim strTBS03 = "Language"
    Dim strTBS04 = "Login Name"
    Dim strTBS05 = "Passowrd"
    Dim strTBS06 = "&Save"
    Dim strTBS07 = "&Cancel"


    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------Load settings
        myConfigPath = My.Computer.FileSystem.CurrentDirectory & "\TwitterBoy.Settings.xml"

        ' A missing file is reported and then replaced by a placeholder file, so the ReadAllText
        ' below always has a file to read.
        If System.IO.File.Exists(myConfigPath) = False Then 'do not exist
            ' myTranslate has not yet run at this point in Load, so the message uses the field's
            ' initial text.
            MsgBox(strTBS01, MsgBoxStyle.Critical, "TwitterBoy")
            myGenerateDefaultSettings()
        End If

        ' All values are taken from this one read, so the file must be complete before this line,
        ' which is why the default file is generated first.
        myConfig = My.Computer.FileSystem.ReadAllText(myConfigPath)
        ' The outer call narrows the text to one block before the inner call looks for the field
        ' tag. Every account block uses the same <login> and <password> tags, so searching the
        ' whole file would return the first block's values for every account.
        StrTBLanguage = getBetween(getBetween(myConfig, "<TwitterBoy>", "</TwitterBoy>"), "<language>", "</language>")
        'twitter account
        twitterid = getBetween(getBetween(myConfig, "<Twitter>", "</Twitter>"), "<login>", "</login>")
        twitterpsd = getBetween(getBetween(myConfig, "<Twitter>", "</Twitter>"), "<password>", "</password>")
        'jiwai account
        jiwaideid = getBetween(getBetween(myConfig, "<Jiwaide>", "</Jiwaide>"), "<login>", "</login>")
        jiwaidepsd = getBetween(getBetween(myConfig, "<Jiwaide>", "</Jiwaide>"), "<password>", "</password>")
        'zuosa account
        zuosaid = getBetween(getBetween(myConfig, "<Zuosa>", "</Zuosa>"), "<login>", "</login>")
        zuosapsd = getBetween(getBetween(myConfig, "<Zuosa>", "</Zuosa>"), "<password>", "</password>")
        'fanfou account
        fanfouid = getBetween(getBetween(myConfig, "<Fanfou>", "</Fanfou>"), "<login>", "</login>")
        fanfoupsd = getBetween(getBetween(myConfig, "<Fanfou>", "</Fanfou>"), "<password>", "</password>")
        'buboo account
        bubooid = getBetween(getBetween(myConfig, "<Buboo>", "</Buboo>"), "<login>", "</login>")
        buboopsd = getBetween(getBetween(myConfig, "<Buboo>", "</Buboo>"), "<password>", "</password>")
        'digu account
        diguid = getBetween(getBetween(myConfig, "<digu>", "</digu>"), "<login>", "</login>")
        digupsd = getBetween(getBetween(myConfig, "<digu>", "</digu>"), "<password>", "</password>")

        ' The textbox pairs are login/password: 1/10 for Twitter, 3/8 for Jiwaide, 2/9 for Zuosa,
        ' 4/7 for Fanfou, 5/6 for Buboo and 12/11 for digu. An empty parsed value leaves the
        ' textbox with whatever text it already had.
        If twitterid <> "" Then TextBox1.Text = twitterid
        If twitterpsd <> "" Then TextBox10.Text = twitterpsd
        If jiwaideid <> "" Then TextBox3.Text = jiwaideid
        If jiwaidepsd <> "" Then TextBox8.Text = jiwaidepsd
        If zuosaid <> "" Then TextBox2.Text = zuosaid
        If zuosapsd <> "" Then TextBox9.Text = zuosapsd
        If fanfouid <> "" Then TextBox4.Text = fanfouid
        If fanfoupsd <> "" Then TextBox7.Text = fanfoupsd
        If bubooid <> "" Then TextBox5.Text = bubooid
        If buboopsd <> "" Then TextBox6.Text = buboopsd
        If diguid <> "" Then TextBox12.Text = diguid
        If digupsd <> "" Then TextBox11.Text = digupsd


        ' The order of these items defines the language index: 0 to 3 here match Case 0 to Case 3
        ' in myTranslate.
        ComboBox1.Items.Add("English")
        ComboBox1.Items.Add("简体中文")
        ComboBox1.Items.Add("繁體中文")
        ComboBox1.Items.Add("français")
        ' A missing or empty <language> tag falls back to index 0, the first combo item.
        If StrTBLanguage = "" Then
            StrTwitterBoyLanguage = "English"
            StrTBLanguage = 0
        End If

        ' The string index is converted to Integer here. Setting it raises SelectedIndexChanged
        ' whenever the index actually changes, which runs myTranslate and Main.myReloadSettings
        ' during Load. A non-numeric value in the file would fail this conversion.
        ComboBox1.SelectedIndex = StrTBLanguage


        '-------------------------------------------------------------------------
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Save: placeholder texts from a generated default file are cleared first, so
    ''' mySaveAllSettings treats those accounts as empty and leaves them out of the file.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If TextBox1.Text = "Your login name" Then TextBox1.Text = ""
        If TextBox10.Text = "Your Password" Then TextBox10.Text = ""
        If TextBox3.Text = "Your login name" Then TextBox3.Text = ""
        If TextBox8.Text = "Your Password" Then TextBox8.Text = ""
        If TextBox2.Text = "Your login name" Then TextBox2.Text = ""
        If TextBox9.Text = "Your Password" Then TextBox9.Text = ""
        If TextBox4.Text = "Your login name" Then TextBox4.Text = ""
        If TextBox7.Text = "Your Password" Then TextBox7.Text = ""
        If TextBox5.Text = "Your login name" Then TextBox5.Text = ""
        If TextBox6.Text = "Your Password" Then TextBox6.Text = ""
        If TextBox12.Text = "Your login name" Then TextBox12.Text = ""
        If TextBox11.Text = "Your Password" Then TextBox11.Text = ""

        ' The file is written before Main.myReloadSettings is called, so anything that routine
        ' reads from the file sees the new contents.
        mySaveAllSettings()
        Main.myReloadSettings()
        ' Hide keeps the form instance and its control values for the next time it is shown.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Cancel writes nothing, so a language picked in the combo is kept in memory but not in the
    ''' file until Save is pressed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Main.myReloadSettings()
        Me.Hide()
    End Sub

    '----------------------------------------------------------------------------save all settings function
    Public Sub mySaveAllSettings()
        ' The old file is deleted first because OpenTextFileWriter is opened with append set to
        ' True. Without the delete, the new blocks would follow the old ones, and getBetween,
        ' which finds the first match, would keep reading the old values.
        myConfigPath = My.Computer.FileSystem.CurrentDirectory & "\TwitterBoy.Settings.xml"
        If System.IO.File.Exists(myConfigPath) = False Then 'do not exist
        Else
            My.Computer.FileSystem.DeleteFile(myConfigPath)
        End If

        Dim sw As IO.StreamWriter
        sw = My.Computer.FileSystem.OpenTextFileWriter(myConfigPath, True)

        'twitter
        If TextBox1.Text <> "" And TextBox10.Text <> "" Then
            sw.WriteLine("<Twitter>")
            sw.WriteLine(vbTab & "<login>" & TextBox1.Text & "</login>")
            sw.WriteLine(vbTab & "<password>" & TextBox10.Text & "</password>")
            sw.WriteLine("</Twitter>")
        End If

        'zuosa
        If TextBox2.Text <> "" And TextBox9.Text <> "" Then
            sw.WriteLine("<Zuosa>")
            sw.WriteLine(vbTab & "<login>" & TextBox2.Text & "</login>")
            sw.WriteLine(vbTab & "<password>" & TextBox9.Text & "</password>")
            sw.WriteLine("</Zuosa>")
        End If

        'jiwaide
        If TextBox3.Text <> "" And TextBox8.Text <> "" Then
            sw.WriteLine("<Jiwaide>")
            sw.WriteLine(vbTab & "<login>" & TextBox3.Text & "</login>")
            sw.WriteLine(vbTab & "<password>" & TextBox8.Text & "</password>")
            sw.WriteLine("</Jiwaide>")
        End If

        'fanfou
        If TextBox4.Text <> "" And TextBox7.Text <> "" Then
            sw.WriteLine("<Fanfou>")
            sw.WriteLine(vbTab & "<login>" & TextBox4.Text & "</login>")
            sw.WriteLine(vbTab & "<password>" & TextBox7.Text & "</password>")
            sw.WriteLine("</Fanfou>")
        End If

        'buboo
        If TextBox5.Text <> "" And TextBox6.Text <> "" Then
            sw.WriteLine("<Buboo>")
            sw.WriteLine(vbTab & "<login>" & TextBox5.Text & "</login>")
            sw.WriteLine(vbTab & "<password>" & TextBox6.Text & "</password>")
            sw.WriteLine("</Buboo>")
        End If

        'digu
        If TextBox11.Text <> "" And TextBox12.Text <> "" Then
            sw.WriteLine("<digu>")
            sw.WriteLine(vbTab & "<login>" & TextBox12.Text & "</login>")
            sw.WriteLine(vbTab & "<password>" & TextBox11.Text & "</password>")
            sw.WriteLine("</digu>")
        End If

        'application
        sw.WriteLine("<TwitterBoy>")
        ' The language block is always written, carrying whatever index StrTBLanguage holds at
        ' save time.
        sw.WriteLine(vbTab & "<language>" & StrTBLanguage & "</language>")
        sw.WriteLine("</TwitterBoy>")

        sw.Close()
    End Sub

    '----------------------------------------------------------------------------generate default settings file
    Public Sub myGenerateDefaultSettings()
        ' Rewrites the file from scratch with a block for every account holding the placeholder
        ' texts "Your login name" and "Your Password", plus language index 0. Button1_Click
        ' matches these exact strings to clear them, so the two must stay in sync.
        myConfigPath = My.Computer.FileSystem.CurrentDirectory & "\TwitterBoy.Settings.xml"
        If System.IO.File.Exists(myConfigPath) = False Then 'do not exist
        Else
            My.Computer.FileSystem.DeleteFile(myConfigPath)
        End If

        Dim sw As IO.StreamWriter
        sw = My.Computer.FileSystem.OpenTextFileWriter(myConfigPath, True)

        'twitter
        sw.WriteLine("<Twitter>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</Twitter>")

        'zuosa
        sw.WriteLine("<Zuosa>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</Zuosa>")

        'jiwaide
        sw.WriteLine("<Jiwaide>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</Jiwaide>")

        'digu
        sw.WriteLine("<digu>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</digu>")

        'fanfou
        sw.WriteLine("<Fanfou>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</Fanfou>")

        'buboo
        sw.WriteLine("<Buboo>")
        sw.WriteLine(vbTab & "<login>Your login name</login>")
        sw.WriteLine(vbTab & "<password>Your Password</password>")
        sw.WriteLine("</Buboo>")

        'application
        sw.WriteLine("<TwitterBoy>")
        ' Index 0 selects the first ComboBox1 item when the file is next loaded.
        sw.WriteLine(vbTab & "<language>0</language>")
        sw.WriteLine("</TwitterBoy>")

        sw.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The Integer index is stored as a string, and myTranslate then switches on it. This
        ' handler also runs when Load sets SelectedIndex.
        StrTBLanguage = ComboBox1.SelectedIndex
        myTranslate()
        Main.myReloadSettings()
    End Sub

    '----------------------------------------------------------------------------get substring function
    Function getBetween(ByVal strText As String, ByVal strStart As String, ByVal strEnd As String)
        ' Returns the text between the first occurrence of strStart and the first occurrence of
        ' strEnd, using 1-based InStr positions. Example: for "<a>xy</a>" with "<a>" and "</a>",
        ' p1 = 1 and p2 = 6, so Mid starts at 1 + 3 = 4 and takes 6 - 1 - 3 = 2 characters, giving
        ' "xy".
        Dim p1 As Integer
        Dim p2 As Integer

        p1 = InStr(strText, strStart)
        p2 = InStr(strText, strEnd)

        ' InStr returns 0 when a tag is absent or the text is empty, so a zero product means at
        ' least one tag is missing, and the result is an empty string rather than a Mid call.
        If p1 * p2 = 0 Then
            Return ""
        Else
            Return Mid(strText, p1 + Len(strStart), p2 - p1 - Len(strStart))
        End If
    End Function

    '----------------------------------------------------------------------------Localization
    Private Sub myTranslate()

        ' StrTBLanguage is a string compared with Integer cases through implicit conversion. An
        ' index outside 0 to 3 matches no case, so the strings and labels keep their current text.
        Select Case StrTBLanguage
            Case 0
                strTBS01 = "Config file ""TwitterBoy.Settings.xml"" does not exist. Read help file or check tbhome.example/TwitterBoy for more help."
                strTBS02 = "Accounts"
                strTBS03 = "Language"
                strTBS04 = "Login Name"
                strTBS05 = "Passowrd"
                strTBS06 = "&Save"
                strTBS07 = "&Cancel"
            Case 1
                strTBS01 = "无法找到配置文件 ""TwitterBoy.Settings.xml""，请阅读帮助文档或者访问 tbhome.example/TwitterBoy 获得更多帮助。"
                strTBS02 = "账户设定"
                strTBS03 = "语言"
                strTBS04 = "登陆名"
                strTBS05 = "密码"
                strTBS06 = "保存(&S)"
                strTBS07 = "取消(&C)"
            Case 2
                strTBS01 = "無法找到配置檔""TwitterBoy.Settings.xml""，請閱讀幫助文檔或者訪問 tbhome.example/TwitterBoy 獲得更多幫助。"
                strTBS02 = "帳戶設定"
                strTBS03 = "語言"
                strTBS04 = "登陸名"
                strTBS05 = "密碼"
                strTBS06 = "保存(&S)"
                strTBS07 = "取消(&C)"
            Case 3
                strTBS01 = "Le fichier de configuration ""TwitterBoy.Settings.xml"" n'existe pas. Lire fichier d'aide ou vérifier tbhome.example/TwitterBoy pour savoir plus."
                strTBS02 = "Comptes"
                strTBS03 = "Langue"
                strTBS04 = "Login Name"
                strTBS05 = "Passowrd"
                strTBS06 = "&Enregistrer"
                strTBS07 = "&Annuler"
        End Select

        '-------------------------------------------------------------------------Translate
        GroupBox1.Text = strTBS02
        Label1.Text = strTBS04
        Label2.Text = strTBS05
        Label3.Text = strTBS03
        Button1.Text = strTBS06
        Button2.Text = strTBS07
    End Sub

    '----------------------------------------------------------------------------setup TextBoxes
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        ' Each LostFocus handler marks an empty box with a light blue background and restores
        ' white once it has text, giving a visible cue for fields that mySaveAllSettings would
        ' treat as empty.
        If TextBox1.Text = "" Then
            TextBox1.BackColor = Color.LightBlue
        Else
            TextBox1.BackColor = Color.White
        End If

    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        If TextBox2.Text = "" Then
            TextBox2.BackColor = Color.LightBlue
        Else
            TextBox2.BackColor = Color.White
        End If

    End Sub

    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        If TextBox3.Text = "" Then
            TextBox3.BackColor = Color.LightBlue
        Else
            TextBox3.BackColor = Color.White
        End If

    End Sub

    Private Sub TextBox4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.LostFocus
        If TextBox4.Text = "" Then
            TextBox4.BackColor = Color.LightBlue
        Else
            TextBox4.BackColor = Color.White
        End If

    End Sub

    Private Sub TextBox5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.LostFocus
        If TextBox5.Text = "" Then
            TextBox5.BackColor = Color.LightBlue
        Else
            TextBox5.BackColor = Color.White
        End If

    End Sub

    Private Sub TextBox6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.LostFocus
        If TextBox6.Text = "" Then
            TextBox6.BackColor = Color.LightBlue
        Else
            TextBox6.BackColor = Color.White
        End If

    End Sub

    Private Sub TextBox7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.LostFocus
        If TextBox7.Text = "" Then
            TextBox7.BackColor = Color.LightBlue
        Else
            TextBox7.BackColor = Color.White
        End If

    End Sub

    Private Sub TextBox8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.LostFocus
        If TextBox8.Text = "" Then
            TextBox8.BackColor = Color.LightBlue
        Else
            TextBox8.BackColor = Color.White
        End If

    End Sub

    Private Sub TextBox9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.LostFocus
        If TextBox9.Text = "" Then
            TextBox9.BackColor = Color.LightBlue
        Else
            TextBox9.BackColor = Color.White
        End If

    End Sub

    Private Sub TextBox10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox10.LostFocus
        If TextBox10.Text = "" Then
            TextBox10.BackColor = Color.LightBlue
        Else
            TextBox10.BackColor = Color.White
        End If
    End Sub

    Private Sub TextBox11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox11.LostFocus
        If TextBox11.Text = "" Then
            TextBox11.BackColor = Color.LightBlue
        Else
            TextBox11.BackColor = Color.White
        End If
    End Sub

    Private Sub TextBox12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.LostFocus
        If TextBox12.Text = "" Then
            TextBox12.BackColor = Color.LightBlue
        Else
            TextBox12.BackColor = Color.White
        End If

    End Sub


    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' Each GotFocus handler selects all the text, so typing replaces an existing value or
        ' placeholder instead of appending to it.
        TextBox1.SelectAll()
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.SelectAll()
    End Sub

    Private Sub TextBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        TextBox3.SelectAll()
    End Sub

    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.SelectAll()
    End Sub

    Private Sub TextBox5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        TextBox5.SelectAll()
    End Sub

    Private Sub TextBox6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        TextBox6.SelectAll()
    End Sub

    Private Sub TextBox7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.GotFocus
        TextBox7.SelectAll()
    End Sub

    Private Sub TextBox8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        TextBox8.SelectAll()
    End Sub

    Private Sub TextBox9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        TextBox9.SelectAll()
    End Sub

    Private Sub TextBox10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox10.GotFocus
        TextBox10.SelectAll()
    End Sub

    Private Sub TextBox11_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.GotFocus
        TextBox11.SelectAll()
    End Sub

    Private Sub TextBox12_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox12.GotFocus
        TextBox12.SelectAll()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Each link handler opens its URL through VisitLink and resets LinkVisited, so the link
        ' keeps its unvisited color. Any exception from starting the browser is caught and shown
        ' as a message box.
        Try
            VisitLink("http://twitter.com/sampleuser")
            LinkLabel1.LinkVisited = False
        Catch ex As Exception
            MsgBox("Unable to open link.", MsgBoxStyle.Critical, "TwitterBoy")
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            VisitLink("http://zuosa.com/sampleuser")
            LinkLabel2.LinkVisited = False
        Catch ex As Exception
            MsgBox("Unable to open link.", MsgBoxStyle.Critical, "TwitterBoy")
        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            VisitLink("http://jiwai.de/sampleuser")
            LinkLabel3.LinkVisited = False
        Catch ex As Exception
            MsgBox("Unable to open link.", MsgBoxStyle.Critical, "TwitterBoy")
        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            VisitLink("http://fanfou.com/sampleuser")
            LinkLabel4.LinkVisited = False
        Catch ex As Exception
            MsgBox("Unable to open link.", MsgBoxStyle.Critical, "TwitterBoy")
        End Try
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            VisitLink("http://buboo.tw/sampleuser")
            LinkLabel5.LinkVisited = False
        Catch ex As Exception
            MsgBox("Unable to open link.", MsgBoxStyle.Critical, "TwitterBoy")
        End Try
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Try
            VisitLink("http://www.tbhome.example/twitterboy/")
            LinkLabel6.LinkVisited = False
        Catch ex As Exception
            MsgBox("Unable to open link.", MsgBoxStyle.Critical, "TwitterBoy")
        End Try
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Try
            VisitLink("http://digu.com/sampleuser")
            ' This handler resets LinkVisited on LinkLabel6, not on LinkLabel7.
            LinkLabel6.LinkVisited = False
        Catch ex As Exception
            MsgBox("Unable to open link.", MsgBoxStyle.Critical, "TwitterBoy")
        End Try
    End Sub

    ''' <summary>
    ''' Process.Start with a URL asks the shell to open it with the default handler, usually the
    ''' browser. Its exceptions reach the caller's Try block.
    ''' </summary>
    Private Sub VisitLink(ByVal strLink As String)
        'Call the Process.Start method to open the default 
        'browser with a URL:
        System.Diagnostics.Process.Start(strLink)
    End Sub

End Class
