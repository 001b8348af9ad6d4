Imports System.Text

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainFormTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own fresh temporary folder,
    ''' and the source and destination paths below live inside it.
    ''' </summary>
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly Source As String = Path.Combine(Folder, "clip.mp4")
    Private ReadOnly Destination As String = Path.Combine(Folder, "clip_clean.mp4")
    ''' <summary>
    ''' The Ui helper types this path into the open-file dialog whenever the program shows it, so
    ''' clicking Select source always picks the file written to Source.
    ''' </summary>
    Private ReadOnly Ui As New Ui With {.FileToOpen = Source}

    Private Shared Function B(text As String) As Byte()
        Return Encoding.ASCII.GetBytes(text)
    End Function

    ''' <summary>
    ''' On a little-endian machine, reversing the bytes gives the big-endian 32-bit size that opens
    ''' an MP4 atom. For example, Head(16, "ftyp") yields 00 00 00 10 followed by "ftyp".
    ''' </summary>
    Private Shared Function Head(length As Integer, type As String) As Byte()
        Return BitConverter.GetBytes(length).Reverse().Concat(B(type)).ToArray()
    End Function

    ''' <summary>
    ''' The size written into the header counts the 8 header bytes themselves. Ftyp's 16-character
    ''' body therefore makes a 24-byte atom, and Mdat's 120 bytes make 128.
    ''' </summary>
    Private Shared Function Atom(type As String, ParamArray parts As Byte()()) As Byte()
        Dim body As Byte() = parts.SelectMany(Function(part) part).ToArray()
        Return Head(body.Length + 8, type).Concat(body).ToArray()
    End Function

    Private Shared ReadOnly Ftyp As Byte() = Atom("ftyp", B("isom0000isommp41"))
    Private Shared ReadOnly Mdat As Byte() = Atom("mdat", B(New String("m"c, 120)))

    ''' <summary>Writes the source, picks it in the file dialog and clicks Clean file.</summary>
    Private Sub Clean(ParamArray atoms As Byte()())
        File.WriteAllBytes(Source, atoms.SelectMany(Function(part) part).ToArray())
        ' Ui.Click pumps messages until the background worker stops, so the destination file and
        ' Ui.Messages are complete when Clean returns.
        Ui.Click(Ui.Form.ButtonSelectSource)
        Ui.Click(Ui.Form.ButtonCleanFile)
    End Sub

    ''' <summary>
    ''' The order is fixed, so two calls can be compared entry by entry, as the language test does.
    ''' </summary>
    Private Function Captions() As String()
        With Ui.Form
            Return { .GroupBox1.Text, .GroupBox2.Text, .ButtonSelectSource.Text, .ButtonCleanFile.Text, .ButtonAbout.Text,
                     .ButtonDonate.Text, .ButtonExit.Text, .RichTextBox1.Text, .Label1.Text, .Label4.Text}
        End With
    End Function

    <Fact>
    Public Sub StartShowsEveryCaptionInEnglish()
        Ui.Run(Sub()
                   Assert.Equal("MP4XtraAtomRemover version 1.0.0.0", Ui.Form.Text)
                   Assert.Equal("Clean file", Ui.Form.ButtonCleanFile.Text)
                   ' GetStringFromResource returns a run of X characters for an unknown name, so
                   ' any caption holding one used a resource name that does not exist.
                   Assert.All(Captions(), Sub(caption) Assert.DoesNotContain("XXXX", caption))
               End Sub)
    End Sub

    <Fact>
    Public Sub LanguageButtonsSwitchEveryCaption()
        Ui.Run(Sub()
                   Dim english As String() = Captions()
                   Ui.Form.RadioButtonFrench.PerformClick()
                   Dim french As String() = Captions()
                   Assert.Equal("Quitter", Ui.Form.ButtonExit.Text)
                   ' Every caption must change when French is chosen, and none may fall back to
                   ' the missing-resource text.
                   For i As Integer = 0 To english.Length - 1
                       Assert.NotEqual(english(i), french(i))
                       Assert.DoesNotContain("XXXX", french(i))
                   Next
                   Ui.Form.RadioButtonEnglish.PerformClick()
                   Assert.Equal(english, Captions())
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectSourceProposesCleanNameBesideIt()
        File.WriteAllBytes(Source, Ftyp)
        Ui.Run(Sub()
                   Ui.Click(Ui.Form.ButtonSelectSource)
                   Assert.Equal(Source, Ui.Form.TextBoxSourceFile.Text)
                   ' The program builds the destination path with a backslash, so it is normalised
                   ' to the platform separator before comparing.
                   Assert.Equal(Destination, Ui.Form.TextBoxDestinationFile.Text.Replace("\"c, Path.DirectorySeparatorChar))
               End Sub)
    End Sub

    <Fact>
    Public Sub CleanRemovesXtraAndMetaUnderUdtaAndFixesLengths()
        Dim mvhd As Byte() = Atom("mvhd", B("movie header"))
        Dim tkhd As Byte() = Atom("tkhd", B("track header"))
        Dim keptMeta As Byte() = Atom("meta", B("not under udta"))
        Dim cprt As Byte() = Atom("cprt", B("(c) tests"))
        ' The Xtra atom sits in trak's udta and is removed. The udta it leaves empty is dropped
        ' too, which shrinks trak by 8+10+8 = 26 bytes. The meta in moov's udta is removed,
        ' shrinking that udta by 16 bytes. The meta placed directly under trak must stay.
        Ui.Run(Sub() Clean(Ftyp,
                           Atom("moov", mvhd,
                                Atom("trak", tkhd, keptMeta, Atom("udta", Atom("Xtra", B("extra data")))),
                                Atom("udta", Atom("meta", B("metadata")), cprt)),
                           Mdat))
        Dim expected As Byte() = Ftyp.Concat(Atom("moov", mvhd, Atom("trak", tkhd, keptMeta), Atom("udta", cprt))).Concat(Mdat).ToArray()
        Assert.Equal(expected, File.ReadAllBytes(Destination))
        Assert.StartsWith(GetStringFromResource("ResStringCleanSuccessful1"), Ui.Messages(0))
    End Sub

    <Fact>
    Public Sub CleanReadsSourceOver2GB()
        Dim xtra As Byte() = Atom("Xtra", B("x"))
        Dim head As Byte() = Ftyp.Concat(Atom("moov", Atom("udta", xtra, Mdat))).ToArray()
        ' The size is 100 bytes past Integer.MaxValue, so any file offset kept in an Integer would
        ' overflow. SetLength pads the file out to this size after the written head.
        Dim size As Long = Integer.MaxValue + 100L
        Using stream As FileStream = File.Create(Source)
            stream.Write(head, 0, head.Length)
            stream.SetLength(size)
        End Using
        Try
            Ui.Run(Sub()
                       Ui.Click(Ui.Form.ButtonSelectSource)
                       Ui.Click(Ui.Form.ButtonCleanFile)
                   End Sub)
            Assert.StartsWith(GetStringFromResource("ResStringCleanSuccessful1"), Ui.Messages(0))
            Using reader As New BinaryReader(File.OpenRead(Destination))
                ' The Xtra atom is 9 bytes, so the destination's head is the source head with
                ' those 9 bytes gone and with the udta and moov lengths reduced to match.
                Assert.Equal(Ftyp.Concat(Atom("moov", Atom("udta", Mdat))).ToArray(), reader.ReadBytes(head.Length - xtra.Length))
            End Using
            Assert.Equal(size - xtra.Length, New FileInfo(Destination).Length)
        Finally
            ' These files exceed 2 GB, so they are removed even when an assertion fails.
            File.Delete(Source)
            File.Delete(Destination)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsBoldTitleVersionAndLinesOfCurrentLanguage()
        Dim copied As String = Nothing
        ' Ui hands the About form to this callback while it is open. The copied text is captured
        ' here and checked after Run returns.
        Ui.OnAbout = Sub(about)
                         Dim box As RichTextBox = about.RichTextBoxAbout
                         Assert.StartsWith("""MP4XtraAtomRemover"" version 1.0.0.0", box.Text)
                         ' The text opens with the quoted title: index 0 is the quote, 1 to 18 are
                         ' the title, and 19 is the closing quote. Characters 20 to 27 therefore
                         ' cover " version", which must not be bold.
                         box.Select(20, 8)
                         Assert.False(box.SelectionFont.Bold)
                         ' French is selected before About opens, so each of these seven lines
                         ' must appear in French.
                         For line As Integer = 1 To 7
                             Assert.Contains(GetStringFromResource("ResStringAbout" & line), box.Text)
                         Next
                         box.Select(1, 18)
                         Assert.True(box.SelectionFont.Bold)
                         ' The selection is still the title, so Copy puts exactly the title on the
                         ' clipboard.
                         about.CopyToolStripMenuItem.PerformClick()
                         copied = Clipboard.GetText()
                     End Sub
        Ui.Run(Sub()
                   Ui.Form.RadioButtonFrench.PerformClick()
                   Ui.Click(Ui.Form.ButtonAbout)
               End Sub)
        Assert.Equal("MP4XtraAtomRemover", copied)
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        Ui.Run(Sub()
                   Ui.Click(Ui.Form.ButtonExit)
                   ' Checked inside Run, because Run closes the form itself when it has not been
                   ' disposed.
                   Assert.True(Ui.Form.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub CleanWithoutSourceAsksForOne()
        Ui.Run(Sub() Ui.Click(Ui.Form.ButtonCleanFile))
        ' There is exactly one message, so nothing else is reported after the request for a source
        ' file.
        Assert.Equal({GetStringFromResource("ResStringSelectSrcFile")}, Ui.Messages)
    End Sub

    <Theory>
    <InlineData("ResStringErrorFileTooSmall")>
    <InlineData("ResStringErrorInvalidSourceFile")>
    <InlineData("ResStringErrorInvalidAtomLength")>
    <InlineData("ResStringErrorAtomWithNullLength")>
    Public Sub InvalidSourceStopsWithErrorAndNoDestination(errorName As String)
        ' The 90 padding bytes make each of the three later files longer than the too-small case.
        Dim pad As Byte() = B(New String("p"c, 90))
        Dim files As New Dictionary(Of String, Byte()()) From {
            {"ResStringErrorFileTooSmall", {Ftyp, Atom("moov", B("short"))}},
            {"ResStringErrorInvalidSourceFile", {Atom("moov", pad), Ftyp}},
            {"ResStringErrorInvalidAtomLength", {Ftyp, Atom("moov", Head(500, "mvhd"), pad)}},
            {"ResStringErrorAtomWithNullLength", {Ftyp, Atom("moov", Head(0, "free"), pad)}}}
        Ui.Run(Sub() Clean(files(errorName)))
        Assert.Contains(GetStringFromResource(errorName), Ui.Messages)
        Assert.False(File.Exists(Destination))
    End Sub

    <Fact>
    Public Sub XtraAndMetaOutsideUdtaAreKeptAndReportedAsNothingToClean()
        ' Xtra directly under moov and meta under trak are not inside a udta, so nothing qualifies
        ' for removal.
        Ui.Run(Sub() Clean(Ftyp, Atom("moov", Atom("Xtra", B("kept")), Atom("trak", Atom("meta", B("kept")))), Mdat))
        Assert.Equal({GetStringFromResource("ResStringNoXtraAtom")}, Ui.Messages)
        Assert.False(File.Exists(Destination))
    End Sub

    <Fact>
    Public Sub ExistingDestinationIsKeptWhenReplaceIsRefused()
        File.WriteAllText(Destination, "keep")
        ' This answers the overwrite question with No. The only message expected is that question,
        ' and the old destination content must survive.
        Ui.Answer = DialogResult.No
        Ui.Run(Sub() Clean(Ftyp, Atom("moov", Atom("udta", Atom("Xtra", B("x")))), Mdat))
        Assert.Equal({GetStringFromResource("ResStringOverwrite")}, Ui.Messages)
        Assert.Equal("keep", File.ReadAllText(Destination))
    End Sub

    <Fact>
    Public Sub ExistingDestinationThatCannotBeRemovedStopsWithError()
        File.WriteAllText(Destination, "keep")
        ' chattr +i makes the file immutable on Linux, so removing it fails even after Yes is
        ' answered. The flag is cleared in Finally so the later reads and cleanup still work.
        Process.Start("chattr", "+i " & Destination).WaitForExit()
        Ui.Answer = DialogResult.Yes
        Try
            Ui.Run(Sub() Clean(Ftyp, Atom("moov", Atom("udta", Atom("Xtra", B("x")))), Mdat))
        Finally
            Process.Start("chattr", "-i " & Destination).WaitForExit()
        End Try
        Assert.Equal(GetStringFromResource("ResStringOverwrite"), Ui.Messages(0))
        ' The second message is the error, which names the destination file.
        Assert.Contains("clip_clean.mp4", Ui.Messages(1))
        Assert.Equal("keep", File.ReadAllText(Destination))
    End Sub

    <Fact>
    Public Sub DecrUndoesEncr()
        ' A round trip through Encr and Decr with the same key must return the original text.
        Assert.Equal("Any text, 123!", Decr(Encr("Any text, 123!", "k3y"), "k3y"))
    End Sub

    <Fact>
    Public Sub MissingResourceGivesPlaceholder()
        Assert.Equal("XXXXXXXXXXXXXXXXXXXXX", GetStringFromResource("ResStringNoSuchName"))
    End Sub
End Class
