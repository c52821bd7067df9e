Imports System.IO
Imports TwitterBoy.My

Public Class SettingsTests
    <Fact>
    Public Sub OpenShowsAccountsAndLanguageFromFile()
        ' Only a Zuosa section exists, so Zuosa's boxes are filled and Twitter's stay empty. Index
        ' 2 should pick the listed language and translate the Save button.
        Fresh(Account("Zuosa", "alice", "pw1") & Language(2))
        Run(Sub()
                MyProject.Forms.Main.Button2.PerformClick()
                Dim dialog = MyProject.Forms.Settings
                Assert.True(dialog.Visible)
                ' TextBox2 and TextBox9 hold Zuosa's login and password, and TextBox1 and
                ' TextBox10 hold Twitter's.
                Assert.Equal({"alice", "pw1", "", ""}, {dialog.TextBox2.Text, dialog.TextBox9.Text, dialog.TextBox1.Text, dialog.TextBox10.Text})
                Assert.Equal("繁體中文", dialog.ComboBox1.Text)
                Assert.Equal("保存(&S)", dialog.Button1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesCompleteAccountsDropsPlaceholdersAndHides()
        Fresh()
        Run(Sub()
                MyProject.Forms.Settings.Show()
                Dim dialog = MyProject.Forms.Settings
                ' Twitter and digu get both fields. Dave in TextBox4 has an empty password in
                ' TextBox7, and the other boxes keep their placeholders, so Save is expected to
                ' write only the two complete accounts, followed by the language.
                dialog.TextBox1.Text = "alice"
                dialog.TextBox10.Text = "pw1"
                dialog.TextBox12.Text = "carol"
                dialog.TextBox11.Text = "pw3"
                dialog.TextBox4.Text = "dave"
                dialog.TextBox7.Text = ""
                dialog.Button1.PerformClick()
                Assert.False(dialog.Visible)
            End Sub)
        ' Normalizing CRLF lets the expected text use the LF line ends that Account produces.
        Assert.Equal(Account("Twitter", "alice", "pw1") & Account("digu", "carol", "pw3") & Language(0),
                     File.ReadAllText(SettingsFile).Replace(vbCrLf, vbLf))
    End Sub

    <Fact>
    Public Sub CancelWritesNothingAndHides()
        Dim original As String = Account("Twitter", "alice", "pw1") & Language(0)
        Fresh(original)
        Run(Sub()
                MyProject.Forms.Main.Button2.PerformClick()
                MyProject.Forms.Settings.TextBox1.Text = "mallory"
                MyProject.Forms.Settings.Button2.PerformClick()
                Assert.False(MyProject.Forms.Settings.Visible)
            End Sub)
        ' This comparison is not normalized, because Cancel must leave the file byte for byte as
        ' Fresh wrote it.
        Assert.Equal(original, File.ReadAllText(SettingsFile))
    End Sub

    <Fact>
    Public Sub ChosenLanguageAppliesAtOnceAndToMainAfterSave()
        Fresh(Language(0))
        Run(Sub()
                MyProject.Forms.Main.Button2.PerformClick()
                ' Index 3 retitles the open dialog before anything is saved.
                MyProject.Forms.Settings.ComboBox1.SelectedIndex = 3
                Assert.Equal({"&Enregistrer", "&Annuler", "Langue"}, {MyProject.Forms.Settings.Button1.Text, MyProject.Forms.Settings.Button2.Text, MyProject.Forms.Settings.Label3.Text})
                MyProject.Forms.Settings.Button1.PerformClick()
                Assert.Equal("&Paramètres", MyProject.Forms.Main.Button2.Text)
                ' Posting empty text after the save shows that Main's messages switched language
                ' too, not only its buttons.
                MyProject.Forms.Main.Button1.PerformClick()
            End Sub)
        Assert.Equal({"Twitter ne signifie pas du spam. Vous ne pouvez pas envoyer de message vide."}, Messages)
    End Sub

    <Fact>
    Public Sub LeftBoxesAreColouredAndEnteredBoxesSelected()
        Fresh(Language(0))
        Run(Sub()
                MyProject.Forms.Main.Button2.PerformClick()
                Dim dialog = MyProject.Forms.Settings
                dialog.TextBox1.Text = ""
                dialog.TextBox2.Text = "bob"
                ' The caret sits at 1 with nothing selected, so a SelectionLength of 3 after
                ' entering the box shows that all of "bob" is selected on entry.
                dialog.TextBox2.Select(1, 0)
                dialog.TextBox1.Focus()
                ' Leaving TextBox1 empty is expected to turn it LightBlue, and leaving TextBox2
                ' filled turns it White once focus moves on.
                dialog.TextBox2.Focus()
                Assert.Equal(Color.LightBlue, dialog.TextBox1.BackColor)
                Assert.Equal(3, dialog.TextBox2.SelectionLength)
                dialog.TextBox3.Focus()
                Assert.Equal(Color.White, dialog.TextBox2.BackColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub ServiceLinkEndsInOwnMessage()
        Fresh(Language(0))
        Run(Sub()
                MyProject.Forms.Main.Button2.PerformClick()
                ' ClickLink raises LinkClicked for the dialog's first link.
                ClickLink(MyProject.Forms.Settings.LinkLabel1)
            End Sub)
        Assert.Equal({"Unable to open link."}, Messages)
    End Sub
End Class
