''' <summary>
''' Fills a rich text box with the about text each time the form loads: a bold quoted title, the
''' assembly version, localized strings fetched through GetStringFromResource, and two links decoded
''' at load time by Decr with one fixed key. The load handler calls ToggleBold before and after
''' appending the title, so the bold style applies only to that text. Clicking a link passes its
''' text to Process.Start, and the menu item copies the current selection.
''' </summary>
Public Class AboutForm

    Private menuItem1 As System.Windows.Forms.MenuItem = New System.Windows.Forms.MenuItem()

    ''' <summary>
    ''' Rebuilds the selection font with the same family and size and the opposite bold state. After
    ''' AppendText the selection is the empty caret at the end, so this sets the style of the text
    ''' appended next. The whole style is replaced, so an italic selection loses its italics.
    ''' </summary>
    Private Sub ToggleBold()
        Dim oldFont As System.Drawing.Font
        Dim newFontStyle As System.Drawing.FontStyle

        ' SelectionFont is Nothing when the selection spans more than one font; in that case
        ' nothing changes.
        If (Me.RichTextBoxAbout.SelectionFont IsNot Nothing) Then
            oldFont = Me.RichTextBoxAbout.SelectionFont
            If (Me.RichTextBoxAbout.SelectionFont.Bold) Then
                newFontStyle = System.Drawing.FontStyle.Regular
            Else
                newFontStyle = System.Drawing.FontStyle.Bold
            End If
            Me.RichTextBoxAbout.SelectionFont = New System.Drawing.Font(oldFont.FontFamily, oldFont.Size, newFontStyle)
        End If
    End Sub


    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim AssemblyVersion As Version
        Dim EncodedInfoLink, EncodedDonateLink As String


        ' Clearing first puts the caret at an empty start, so the first toggle sets the insertion
        ' font and a repeated Load does not stack text.
        Me.RichTextBoxAbout.Text = ""


        ' The first call turns bold on for the title, and the second call turns it back off for
        ' everything after.
        ToggleBold()
        ' Each doubled quote inside a literal yields one quote character, so the title is shown
        ' wrapped in quotes.
        Me.RichTextBoxAbout.AppendText("""" + "MP4XtraAtomRemover" + """")
        ToggleBold()

        ' In each language EncodedDonateLink is EncodedInfoLink followed by more characters. Decr
        ' works one character at a time, so EncodedDonateLink decodes to EncodedInfoLink's decoded
        ' text plus a suffix.
        If CurrentLanguage = LANGUAGE_ENGLISH Then
            EncodedInfoLink = "ÃïÒ" & ChrW(147) & ChrW(160) & ChrW(173) & "Ę¡" & ChrW(208) & ChrW(237) & ChrW(205) & ChrW(149) & ChrW(199) & ChrW(224) & "Ř²" & _
                ChrW(192) & ChrW(220) & "Ê" & ChrW(140) & ChrW(217) & ChrW(241) & "Ř¦Ï" & ChrW(242) & ChrW(191) & ChrW(149) & "Ë¬" & ChrW(339) & ChrW(169) & ChrW(200) & ChrW(223) & ChrW(205) & "Q" & ChrW(201) & ChrW(237) & _
                        "Ŗ" & "o" & ChrW(192) & ChrW(233) & ChrW(197) & ChrW(143) & ChrW(207) & ChrW(241) & ChrW(337)
            EncodedDonateLink = "ÃïÒ" & ChrW(147) & ChrW(160) & ChrW(173) & "Ę¡" & ChrW(208) & ChrW(237) & ChrW(205) & ChrW(149) & ChrW(199) & ChrW(224) & "Ř²" & _
                ChrW(192) & ChrW(220) & "Ê" & ChrW(140) & ChrW(217) & ChrW(241) & "Ř¦Ï" & ChrW(242) & ChrW(191) & ChrW(149) & "Ë¬" & ChrW(339) & ChrW(169) & ChrW(200) & ChrW(223) & ChrW(205) & "Q" & ChrW(201) & ChrW(237) & _
                        "Ŗ" & "o" & ChrW(192) & ChrW(233) & ChrW(197) & ChrW(143) & ChrW(207) & ChrW(241) & ChrW(337) & "o" & ChrW(191) & ChrW(234) & ChrW(204) & ChrW(132) & ChrW(218) & ChrW(227) & "Ę"

        Else
            ' Any CurrentLanguage other than the English constant takes this branch.
            EncodedInfoLink = "ÃïÒ" & ChrW(147) & ChrW(160) & ChrW(173) & "Ę¡" & ChrW(208) & ChrW(237) & ChrW(205) & ChrW(149) & ChrW(199) & ChrW(224) & "Ř²" & _
                ChrW(192) & ChrW(220) & "Ê" & ChrW(140) & ChrW(217) & ChrW(241) & "Ř¦Ï" & ChrW(242) & ChrW(191) & ChrW(149) & "Ë¬" & ChrW(339) & ChrW(169) & ChrW(200) & ChrW(223) & ChrW(205) & "Q" & ChrW(201) & ChrW(237) & _
                        "Ŗ" & "o" & ChrW(193) & ChrW(237) & ChrW(191) & ChrW(145) & ChrW(333) & ChrW(223) & ChrW(338) & ChrW(179) & ChrW(138)
            EncodedDonateLink = "ÃïÒ" & ChrW(147) & ChrW(160) & ChrW(173) & "Ę¡" & ChrW(208) & ChrW(237) & ChrW(205) & ChrW(149) & ChrW(199) & ChrW(224) & "Ř²" & _
                ChrW(192) & ChrW(220) & "Ê" & ChrW(140) & ChrW(217) & ChrW(241) & "Ř¦Ï" & ChrW(242) & ChrW(191) & ChrW(149) & "Ë¬" & ChrW(339) & ChrW(169) & ChrW(200) & ChrW(223) & ChrW(205) & "Q" & ChrW(201) & ChrW(237) & _
                        "Ŗ" & "o" & ChrW(193) & ChrW(237) & ChrW(191) & ChrW(145) & ChrW(333) & ChrW(223) & ChrW(338) & ChrW(179) & ChrW(138) & ChrW(225) & ChrW(191) & ChrW(140) & ChrW(216) & ChrW(227) & ChrW(278) & ChrW(181) & ChrW(201) & ChrW(168) & ChrW(194) & ChrW(146) & ChrW(212) & ChrW(173)

        End If

        ' Version.ToString gives all four parts, for example 2.1.0.0.
        AssemblyVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
        ' A missing resource appears as the placeholder run of X characters rather than failing.
        Me.RichTextBoxAbout.AppendText(" " + GetStringFromResource("ResStringVersion") + " " + AssemblyVersion.ToString() + " " + GetStringFromResource("ResStringCopyright") + " ")
        ' Only the author name is red: the box's own colour is restored for the text that follows.
        Me.RichTextBoxAbout.SelectionColor = Color.Red
        Me.RichTextBoxAbout.AppendText("BralaVan" + vbCrLf)
        Me.RichTextBoxAbout.SelectionColor = Me.RichTextBoxAbout.ForeColor
        Me.RichTextBoxAbout.AppendText(vbCrLf)
        Me.RichTextBoxAbout.AppendText(GetStringFromResource("ResStringAbout1") + vbCrLf)
        Me.RichTextBoxAbout.AppendText(vbCrLf)
        Me.RichTextBoxAbout.AppendText(GetStringFromResource("ResStringAbout2") + vbCrLf)
        Me.RichTextBoxAbout.AppendText(vbCrLf)
        Me.RichTextBoxAbout.AppendText(GetStringFromResource("ResStringAbout3") + vbCrLf)
        Me.RichTextBoxAbout.AppendText(GetStringFromResource("ResStringAbout4") + vbCrLf)
        Me.RichTextBoxAbout.AppendText(vbCrLf)
        ' Both links use the same key string, which must match the key used when they were
        ' encoded, because Decr subtracts each key character again.
        Me.RichTextBoxAbout.AppendText(GetStringFromResource("ResStringAbout5") + " " & Decr(EncodedDonateLink, "@[{^#f~é") & vbCrLf)
        Me.RichTextBoxAbout.AppendText(GetStringFromResource("ResStringAbout6") + vbCrLf)
        Me.RichTextBoxAbout.AppendText(vbCrLf)
        Me.RichTextBoxAbout.AppendText(GetStringFromResource("ResStringAbout7") + " " & Decr(EncodedInfoLink, "@[{^#f~é") & vbCrLf)
        Me.RichTextBoxAbout.AppendText(vbCrLf)

    End Sub


    Private Sub RichTextBoxAbout_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBoxAbout.LinkClicked
        ' The link text is handed to the shell, which opens it with the default handler for that
        ' kind of text.
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Me.RichTextBoxAbout.Copy()
    End Sub

End Class
