Imports System.Windows.Forms
Imports Xunit

Public Class DlgPWLineTests
    <Fact>
    Public Sub TypingAMerksatzBuildsThePassword()
        Using dlg As New DlgPWLine
            ' The main window hands on the sentence accepted before; the caret stands at its start.
            dlg.Line = "Musik wird störend" & vbLf
            ' Setting Line leaves the caret at index 0, so the typed characters go in front of the
            ' handed-on sentence.
            TypeText(Find(Of RichTextBox)(dlg, "richTextBox1"), "Ich bin 7 Jahre, ")

            Assert.Equal("Ich bin 7 Jahre, Musik wird störend" & vbLf, dlg.Line)
            ' The password takes the first character of each word, digits included: Ich, bin, 7,
            ' Jahre, Musik, wird, störend give I, b, 7, J, M, w, s, which are seven characters, as
            ' the length label shows.
            Assert.Equal("Ib7JMws", dlg.Passwort)
            Assert.Equal("Passwortlänge: 7", Find(Of Label)(dlg, "lblPasswortLength").Text)
            Assert.True(Find(Of Button)(dlg, "btnOK").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub APasswordTypedDirectlySetsLengthAndOK()
        Using dlg As New DlgPWLine
            Dim tbPwd As TextBox = Find(Of TextBox)(dlg, "tbPwd")
            Dim btnOK As Button = Find(Of Button)(dlg, "btnOK")
            TypeText(tbPwd, "Mwsoe!")
            Assert.Equal("Passwortlänge: 6", Find(Of Label)(dlg, "lblPasswortLength").Text)
            Assert.True(btnOK.Enabled)

            ' Setting Text directly rather than typing still updates the label and disables OK, so
            ' both follow any change of the text, not just key presses.
            tbPwd.Text = ""
            Assert.Equal("Passwortlänge: 0", Find(Of Label)(dlg, "lblPasswortLength").Text)
            Assert.False(btnOK.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AMerksatzWithoutWordsGivesNoPassword()
        Using dlg As New DlgPWLine
            ' A dash between spaces yields no word letter, so the password is empty and OK stays
            ' off.
            TypeText(Find(Of RichTextBox)(dlg, "richTextBox1"), " - ")
            Assert.Equal("", dlg.Passwort)
            Assert.False(Find(Of Button)(dlg, "btnOK").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DemoShowsTheExampleSentence()
        Using dlg As New DlgPWLine
            dlg.Demo()
            Assert.StartsWith("Musik wird störend oft empfunden...", dlg.Line)
            ' Musik wird störend oft empfunden gives Mwsoe, and nothing after the dots adds a
            ' letter.
            Assert.Equal("Mwsoe", dlg.Passwort)
        End Using
    End Sub

    <Fact>
    Public Sub HilightingKeepsCaretSelectionAndPassword()
        Using dlg As New DlgPWLine
            Dim rtb As RichTextBox = Find(Of RichTextBox)(dlg, "richTextBox1")
            dlg.Line = "Musik wird störend"

            rtb.Select(7, 2)
            ' Highlighting must leave the user's selection exactly as it was.
            dlg.HilightAtCursor()
            Assert.Equal(7, rtb.SelectionStart)
            Assert.Equal(2, rtb.SelectionLength)

            rtb.Select(8, 0)
            TypeText(rtb, "x")
            Assert.Equal(9, rtb.SelectionStart)
            Assert.Equal(0, rtb.SelectionLength)
            ' The x lands at index 8, inside wird, so that word's first letter and the password
            ' stay the same.
            Assert.Equal("Musik wixrd störend", dlg.Line)
            Assert.Equal("Mws", dlg.Passwort)
        End Using
    End Sub
End Class
