Imports System.IO
Imports System.Text
Imports System.ComponentModel

Public Class MainForm

    Dim SourceFileLength, SourceFileLengthProcessed As Long
    Dim AtomToCleanFound As Boolean
    Dim AtomCounter, Phase As Integer
    Dim ExecutionCounter As Integer = 0
    ' Number of bytes to remove from the length of each atom, indexed by atom number
    Dim MaxAtomNumber As Integer = 10000
    ' tables can be accessed using index values from 0 to 9999 whereas
    ' the index will never have a value 10000
    Dim AtomLengthBytesToRemove(0 To MaxAtomNumber) As Integer
    ' Declaration of variables to support the background worker
    Dim worker As BackgroundWorker
    Dim MaxNbrOfBytesCopiedInOneChunk As Integer = 10000
    Dim versionNumber As Version

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set the title bar with version information
        SetControlTexts()
    End Sub
    ''' <summary>
    ''' Called on load and after each language change, so every visible text is re-read from
    ''' resources.
    ''' </summary>
    Private Sub SetControlTexts()
        versionNumber = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version()
        Me.Text = My.Application.Info.Title & " " & GetStringFromResource("ResStringVersion") & " " & versionNumber.ToString
        GroupBox1.Text = GetStringFromResource("ResStringGroupBox1")
        GroupBox2.Text = GetStringFromResource("ResStringGroupBox2")
        ButtonSelectSource.Text = GetStringFromResource("ResStringButtonSelectSource")
        ButtonCleanFile.Text = GetStringFromResource("ResStringButtonCleanFile")
        ButtonAbout.Text = GetStringFromResource("ResStringButtonAbout")
        ButtonDonate.Text = GetStringFromResource("ResStringButtonDonate")
        ButtonExit.Text = GetStringFromResource("ResStringButtonExit")
        RichTextBox1.Text = GetStringFromResource("ResStringLabel2") & vbNewLine & vbNewLine & GetStringFromResource("ResStringLabel3")
        Label1.Text = GetStringFromResource("ResStringLabel1")
        Label4.Text = GetStringFromResource("ResStringLabel4")
    End Sub
    ''' <summary>
    ''' The 0 to 100 range matches the percentage sent by UpdateProgressBar.
    ''' </summary>
    Private Sub ResetProgressBar()
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 100
        ProgressBar1.Value = 0
        ProgressBar1.Step = 1
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. ReportProgress relies on WorkerReportsProgress, which the
    ''' designer sets to True.
    ''' </summary>
    Private Sub UpdateProgressBar(ByRef SourceFileReader As BinaryReader)
        'This method is called very often.
        'A progressbar of 100% ranges from 0 to SourceFileReader.BaseStream.Length*2
        'The basestream is read twice (phase 0 and phase 1)
        Dim NumeratorValue As Long = SourceFileReader.BaseStream.Length * Phase + SourceFileLengthProcessed
        ' Example: for a 1,000,000-byte file in phase 1 with 300,000 bytes processed, (1,300,000 ×
        ' 100) / 2,000,000 = 65. SourceFileLengthProcessed restarts at 0 in each pass, and Phase
        ' adds one full file length for the second pass.
        Dim DenominatorValue As Long = SourceFileReader.BaseStream.Length * 2
        Dim ProgressNbr As Long = ((NumeratorValue * 100) / DenominatorValue)
        worker.ReportProgress(ProgressNbr)
    End Sub

    Private Function ReadWord(ByRef SourceFileReader As BinaryReader, _
                              ByRef WordRead As Integer) As Boolean
        Try
            ' word are written in network order (MSB transmitted first)
            Dim Byte0, Byte1, Byte2, Byte3 As UInteger
            Byte0 = SourceFileReader.ReadByte
            Byte1 = SourceFileReader.ReadByte
            Byte2 = SourceFileReader.ReadByte
            Byte3 = SourceFileReader.ReadByte
            SourceFileLengthProcessed = SourceFileLengthProcessed + 4
            UpdateProgressBar(SourceFileReader)
            ' Example: bytes 00 00 01 20 give 288.
            WordRead = (Byte0 << 24) + (Byte1 << 16) + (Byte2 << 8) + (Byte3 << 0)
        Catch ex As EndOfStreamException
            MsgBox(GetStringFromResource("ResStringErrorUnexpectedEndOfFile"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End Try
        Return True
    End Function

    Private Function WriteWord(ByVal DestinationFileWriter As BinaryWriter, _
                               ByVal WordToWrite As Integer) As Boolean
        ' word are written in network order (MSB transmitted first)
        Dim Byte0 As Byte
        ' Example: 288 is written as 00 00 01 20, most significant byte first, the order ReadWord
        ' expects.
        Byte0 = (WordToWrite And &HFF000000) >> 24
        DestinationFileWriter.Write(Byte0)
        Byte0 = (WordToWrite And &HFF0000) >> 16
        DestinationFileWriter.Write(Byte0)
        Byte0 = (WordToWrite And &HFF00) >> 8
        DestinationFileWriter.Write(Byte0)
        Byte0 = (WordToWrite And &HFF) >> 0
        DestinationFileWriter.Write(Byte0)
        Return True
    End Function

    Private Function Read4BytesString(ByRef SourceFileReader As BinaryReader, _
                                      ByRef StringRead As String) As Boolean
        Try
            Dim Char0, Char1, Char2, Char3 As Char
            Char0 = SourceFileReader.ReadChar()
            Char1 = SourceFileReader.ReadChar()
            Char2 = SourceFileReader.ReadChar()
            Char3 = SourceFileReader.ReadChar()
            SourceFileLengthProcessed = SourceFileLengthProcessed + 4
            UpdateProgressBar(SourceFileReader)
            StringRead = Char0 & Char1 & Char2 & Char3
        Catch ex As EndOfStreamException
            MsgBox(GetStringFromResource("ResStringErrorUnexpectedEndOfFile"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End Try
        Return True
    End Function
    Private Function UnicodeStringToBytes(ByVal str As String) As Byte()
        Return Encoding.Unicode.GetBytes(str)

    End Function
    Private Function UnicodeBytesToString(ByVal bytes As Byte()) As String
        Return Encoding.Unicode.GetString(bytes)

    End Function

    Private Function Write4BytesString(ByVal DestinationFileWriter As BinaryWriter, _
                                       ByRef StringToWrite As String) As Boolean

        For Each c As Char In StringToWrite
            DestinationFileWriter.Write(c)
        Next
        Return True
    End Function
    Private Function ReadBytes(ByRef SourceFileReader As BinaryReader, _
                              ByVal BytesRequested As Integer, _
                              ByRef dataArray As Byte()) As Boolean
        Try
            dataArray = SourceFileReader.ReadBytes(BytesRequested)
            If dataArray.Length <> BytesRequested Then
                MsgBox(GetStringFromResource("ResStringErrorIncompleteAtom"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
                Return False
            End If
            SourceFileLengthProcessed = SourceFileLengthProcessed + BytesRequested
            UpdateProgressBar(SourceFileReader)
        Catch ex As EndOfStreamException
            MsgBox(GetStringFromResource("ResStringErrorUnexpectedEndOfFile"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End Try
        Return True
    End Function
    Private Function WriteBytes(ByVal DestinationFileWriter As BinaryWriter, _
                               ByVal dataArray As Byte(), _
                               ByVal BytesToWrite As Integer) As Boolean
        DestinationFileWriter.Write(dataArray, 0, BytesToWrite)
        Return True
    End Function

    Private Function ProcessAtom(ByVal ParentAtom As String, _
                                 ByRef SourceFileReader As BinaryReader, _
                                 ByRef DestinationFileWriter As BinaryWriter, _
                                 ByVal WriteDestinationFile As Boolean, _
                                 ByVal MaxDataBytesToRead As Long, _
                                 ByRef BytesRead As Integer, _
                                 ByVal ExpectedAtomType As String, _
                                 ByRef NumberOfBytesSkippedInThisAtom As Integer) _
                                 As Boolean
        Dim AtomLength As Integer = 0
        Dim AtomType As String = ""
        Dim dataArray(0 To 4) As Byte
        Dim AtomString As String = ""
        Dim FunctionCallReturnCode As Boolean = True
        Dim DataBytesReadInAtom As Integer = 0
        Dim BytesRemovedInThisAtom As Integer = 0
        Dim MyAtomCounter As Integer

        'check if cancel has been triggered before executing new function
        If worker.CancellationPending = True Then
            Return False
        End If

        BytesRead = 0
        AtomCounter = AtomCounter + 1
        ' Recursive calls advance the shared AtomCounter, so this atom's own number is captured
        ' now and used at the end to index AtomLengthBytesToRemove. Both passes visit atoms in the
        ' same order, so one number names the same atom in phase 0 and phase 1. Numbers start at 1
        ' after the increment, so slot 0 is never used.
        MyAtomCounter = AtomCounter
        If AtomCounter >= MaxAtomNumber Then
            MsgBox(GetStringFromResource("ResStringErrorTooManyAtoms"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End If

        ' Read atom length & atom type (4 Bytes each)
        If MaxDataBytesToRead < 8 Then
            MsgBox(GetStringFromResource("ResStringErrorInvalidAtomSize"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End If
        If Not ReadWord(SourceFileReader, AtomLength) Then
            MsgBox(GetStringFromResource("ResStringErrorFailedReadingAtomLength"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End If

        ' In MP4 a size of 0 means the atom runs to end of file, and 1 means a 64-bit size
        ' follows. Neither is handled: 0 is rejected here and 1 fails the check against 8 below.
        If AtomLength = 0 Then
            MsgBox(GetStringFromResource("ResStringErrorAtomWithNullLength"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End If

        If Not ReadBytes(SourceFileReader, 4, dataArray) Then
            MsgBox(GetStringFromResource("ResStringErrorFailedReadingAtomType"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End If
        ' The string is only compared. The raw bytes in dataArray are what get written back.
        AtomType = ASCIIEncoding.ASCII.GetString(dataArray)

        ' Check Atom Type
        If ExpectedAtomType <> "" AndAlso _
            AtomType <> ExpectedAtomType Then
            MsgBox(GetStringFromResource("ResStringErrorInvalidSourceFile"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End If

        ' Check Atom length
        If AtomLength > MaxDataBytesToRead Then
            MsgBox(GetStringFromResource("ResStringErrorInvalidAtomLength"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End If

        DataBytesReadInAtom = AtomLength - 8
        If DataBytesReadInAtom < 0 Then
            MsgBox(GetStringFromResource("ResStringErrorInvalidAtomSize"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return False
        End If

        ' Branch to specific treatment depending on atom type
        Dim AtomTypeWithSuffix As String = AtomType
        ' Xtra and meta atoms are removed only when their direct parent is udta. Anywhere else the
        ' "_ok" suffix sends them to Case Else, so they are copied unchanged.
        If ((AtomType = "Xtra") Or _
            (AtomType = "meta")) AndAlso _
            (ParentAtom <> "udta") Then AtomTypeWithSuffix = AtomType & "_ok"
        Select Case AtomTypeWithSuffix

            Case "ftyp"
                ' constraint: atom length >= 8
                ' constraint: major_brand>=4 chars
                ' constraint: minor_brand >= 4 chars
                If DataBytesReadInAtom < 4 Then
                    MsgBox(GetStringFromResource("ResStringErrorInvalidAtomLength"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
                    Return False
                End If
                ' Step 1: Read 4 chars of major_brand
                If Not Read4BytesString(SourceFileReader, AtomString) Then
                    MsgBox(GetStringFromResource("ResStringErrorNonSupportedSourceFile"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
                    Return False
                End If
                DataBytesReadInAtom = DataBytesReadInAtom - 4
                If DataBytesReadInAtom < 0 Then
                    MsgBox(GetStringFromResource("ResStringErrorNonSupportedSourceFile"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
                    Return False
                End If

                ' Step 2: Read the remaining bytes in file type atom (if any)
                Dim LocalDataArray(0 To DataBytesReadInAtom) As Byte
                ' ReadBytes replaces the array with exactly the bytes requested, and WriteBytes
                ' writes only that many. The extra slot from the 0-based bound is never written.
                If DataBytesReadInAtom > 0 AndAlso _
                       Not ReadBytes(SourceFileReader, DataBytesReadInAtom, LocalDataArray) Then
                    MsgBox(GetStringFromResource("ResStringErrorInvalidSourceFile"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
                    Return False
                End If

                If WriteDestinationFile Then
                    ' update atom length if necessary
                    Dim localAtomLengthBytesToRemove As Integer = AtomLengthBytesToRemove(MyAtomCounter)
                    ' Phase 0 stores 0 for ftyp atoms, so the length written is the one read.
                    If localAtomLengthBytesToRemove > 0 And AtomLength >= localAtomLengthBytesToRemove Then
                        WriteWord(DestinationFileWriter, AtomLength - localAtomLengthBytesToRemove)
                    Else
                        WriteWord(DestinationFileWriter, AtomLength)
                    End If

                    ' Write the file type
                    WriteBytes(DestinationFileWriter, dataArray, 4)
                    ' Write major_brand
                    Write4BytesString(DestinationFileWriter, AtomString)
                    ' Write the remaining bytes in file type atom (if any)
                    WriteBytes(DestinationFileWriter, LocalDataArray, DataBytesReadInAtom)
                End If

            Case "moov", "trak", "udta"
                ' All sub-atoms of moov are processed in a recursive call to this very same function
                Dim DataBytesReadInSubAtom As Integer = 0

                ' Phase 1 writes this header before any child is read, so the new length must
                ' already be known. It comes from the table entry stored for this atom number in
                ' phase 0, which is why the file is parsed twice. A result of 0 means the whole
                ' container is removed and no header is written. A result from 1 to 8, or below 0,
                ' cannot form a valid atom and aborts.
                If WriteDestinationFile Then
                    ' write atom length if necessary
                    Dim newAtomLength As Integer = AtomLength - AtomLengthBytesToRemove(MyAtomCounter)
                    If newAtomLength > 8 Then
                        WriteWord(DestinationFileWriter, newAtomLength)
                        ' Write the atom type
                        WriteBytes(DestinationFileWriter, dataArray, 4)
                    ElseIf newAtomLength <> 0 Then
                        MsgBox(GetStringFromResource("ResStringErrorRemovalOfXtraAtomFailed"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
                        Return False
                    End If
                End If
                While FunctionCallReturnCode = True And _
                           DataBytesReadInAtom > 0
                    Dim SubAtomBytesSkipped As Integer = 0
                    ' Each child gets only the bytes left in this container as its limit, so a
                    ' child claiming more fails the length check instead of reading into the next
                    ' atom. This atom's type becomes the child's ParentAtom.
                    FunctionCallReturnCode = ProcessAtom(AtomType, _
                                                         SourceFileReader, _
                                                         DestinationFileWriter, _
                                                         WriteDestinationFile, _
                                                         DataBytesReadInAtom, _
                                                         DataBytesReadInSubAtom, _
                                                         "", _
                                                         SubAtomBytesSkipped)
                    ' Decrement by the number of bytes read
                    DataBytesReadInAtom = DataBytesReadInAtom - DataBytesReadInSubAtom
                    ' Children report the bytes they drop through NumberOfBytesSkippedInThisAtom.
                    ' Example: a udta of length 108 holding only a 100-byte Xtra sums to 100 here.
                    ' Then 108 - 100 = 8 leaves a bare header, so 8 more is added and 108 is
                    ' stored. Phase 1 then computes a new udta length of 0 and skips its header,
                    ' and the enclosing moov shrinks by the full 108.
                    BytesRemovedInThisAtom = BytesRemovedInThisAtom + SubAtomBytesSkipped
                End While
                ' update header and data when no more sub-atom found and the length to remove exceeds the header size
                If AtomLength - BytesRemovedInThisAtom = 8 Then
                    ' the full atom must be removed
                    ' force BytesRemoved to 8 to skip the atom header
                    BytesRemovedInThisAtom = BytesRemovedInThisAtom + 8
                End If

            Case "Xtra", "meta"
                ' Known issue: These atoms must contain only a continuous stream of used bytes
                ' We cannot remove from Xtra or meta atom something other than full atoms. 
                ' We cannot remove reserved but unused data bytes within atom
                AtomToCleanFound = True
                ' Nothing is written in this branch in either pass, so in phase 1 the atom is
                ' simply left out of the output. Its bytes are still read to keep the reader on
                ' the next atom. The full AtomLength is reported upward so every enclosing
                ' container's length shrinks by it.
                Dim LocalDataArray(0 To DataBytesReadInAtom) As Byte
                ' This is the atom to clean. This is where the action takes place
                ' We will store in AtomLengthBytesToRemove table the size of the atom in source file
                ' In phase 1, when DestinationFile is created, this table will provide the necessary information 
                BytesRemovedInThisAtom = BytesRemovedInThisAtom + AtomLength
                ' Read the rest of Xtra or meta atom
                If DataBytesReadInAtom > 0 AndAlso _
                  Not ReadBytes(SourceFileReader, DataBytesReadInAtom, LocalDataArray) Then
                    MsgBox(GetStringFromResource("ResStringErrorInvalidSourceFile"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
                    Return False
                End If


            Case Else ' for all other cases we copy/paste the full atom to destination file
                ' Any other atom is read in both passes to stay aligned and written whole in phase
                ' 1.
                Dim LocalDataArray(0 To DataBytesReadInAtom) As Byte
                ' Read the other bytes in atom
                If DataBytesReadInAtom > 0 AndAlso _
                    Not ReadBytes(SourceFileReader, DataBytesReadInAtom, LocalDataArray) Then
                    MsgBox(GetStringFromResource("ResStringErrorInvalidSourceFile"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
                    Return False
                End If
                If WriteDestinationFile Then
                    ' update atom length if necessary
                    Dim localAtomLengthBytesToRemove As Integer = AtomLengthBytesToRemove(MyAtomCounter)
                    If localAtomLengthBytesToRemove > 0 And _
                        AtomLength >= localAtomLengthBytesToRemove Then
                        WriteWord(DestinationFileWriter, AtomLength - localAtomLengthBytesToRemove)
                    Else
                        WriteWord(DestinationFileWriter, AtomLength)
                    End If

                    ' Write the atom type
                    WriteBytes(DestinationFileWriter, dataArray, 4)
                    ' Write the remaining bytes to destination File
                    WriteBytes(DestinationFileWriter, LocalDataArray, DataBytesReadInAtom)
                End If


        End Select

        ' BytesRead is the full source length even when the atom is dropped, so the caller's
        ' remaining count moves past it. On every early return BytesRead stays 0.
        BytesRead = AtomLength
        ' Filled in phase 0 and read in phase 1 when this atom's header is written. Phase 1 stores
        ' the same value again.
        AtomLengthBytesToRemove(MyAtomCounter) = BytesRemovedInThisAtom
        NumberOfBytesSkippedInThisAtom = BytesRemovedInThisAtom
        Return FunctionCallReturnCode
    End Function

    Private Function CloseFiles(ByRef SourceFileReader As BinaryReader, _
                                ByRef DestinationFileWriter As BinaryWriter)
        SourceFileReader.Close()
        DestinationFileWriter.Close()
    End Function
    Private Function ParseSourceFile(ByVal SourceFileName As String, _
                                     ByVal DestinationFileName As String, _
                                     ByVal WriteDestinationFile As Boolean) As Boolean
        ' Parse the MP4 file, creating a cleaned version
        ' First pass without writing the destination file to find the atom to clean
        ' Second pass after the atom has been detected to clean. We can then write the destination file

        Dim BytesRead As Integer
        Dim SourceFileReader As BinaryReader = New BinaryReader(File.Open(SourceFileName, FileMode.Open, FileAccess.Read))
        ' Only the writing pass creates the destination. The scan-only pass writes nothing.
        Dim DestinationFileWriter As BinaryWriter = New BinaryWriter(If(WriteDestinationFile, File.Open(DestinationFileName, FileMode.Create), Stream.Null))

        ' Initialize File Pointer Position and File Length 
        SourceFileLength = SourceFileReader.BaseStream.Length
        ' Initialize Number of Bytes Processed
        SourceFileLengthProcessed = 0
        ' Check MP4 file length. At least 100 bytes long
        If SourceFileLength < 100 Then
            ' Files under 100 bytes are refused before any atom is read.
            MsgBox(GetStringFromResource("ResStringErrorFileTooSmall"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            CloseFiles(SourceFileReader, DestinationFileWriter)
            Return False
        End If
        ' The MP4 file can now be parsed
        Dim MaxNumberOfBytesToProcess As Long = SourceFileLength
        ' The first atom is a File Type Box (or Movie Header Box which means not supported)
        If Not ProcessAtom("", _
                           SourceFileReader, _
                           DestinationFileWriter, _
                           WriteDestinationFile, _
                           MaxNumberOfBytesToProcess, _
                           BytesRead, _
                           "ftyp", _
                           0) Then

            CloseFiles(SourceFileReader, DestinationFileWriter)
            Return False
        End If
        ' BytesRead is the full length of the ftyp atom just processed.
        MaxNumberOfBytesToProcess = MaxNumberOfBytesToProcess - BytesRead

        ' Then process the moov atom
        If Not ProcessAtom("", _
                           SourceFileReader, _
                           DestinationFileWriter, _
                           WriteDestinationFile, _
                           MaxNumberOfBytesToProcess, _
                           BytesRead, _
                           "moov", _
                           0) Then
            CloseFiles(SourceFileReader, DestinationFileWriter)
            Return False
        End If
        MaxNumberOfBytesToProcess = MaxNumberOfBytesToProcess - BytesRead

        ' Everything after moov is copied unchanged, in chunks of at most
        ' MaxNbrOfBytesCopiedInOneChunk. Example: 25,000 remaining bytes go as 10,000, 10,000 and
        ' 5,000. In phase 0 they are still read, so progress reaches the halfway mark.
        While (MaxNumberOfBytesToProcess > 0)
            ' Note: data will not be read in total memory. The memory footprint 
            ' will be smaller than the file size. The data is read in chunks that
            ' are processed as soon as they have been read

            ' Will not read data in bigger chunks than 'MaxNbrOfBytesCopiedInOneChunk'
            Dim NumberOfBytesToRead As Integer = Math.Min(MaxNumberOfBytesToProcess, MaxNbrOfBytesCopiedInOneChunk)
            Dim dataArray(0 To NumberOfBytesToRead) As Byte

            If Not ReadBytes(SourceFileReader, NumberOfBytesToRead, dataArray) Then
                MsgBox(GetStringFromResource("ResStringErrorInvalidSourceFile"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
                CloseFiles(SourceFileReader, DestinationFileWriter)
                Return False
            End If

            If WriteDestinationFile Then
                WriteBytes(DestinationFileWriter, dataArray, NumberOfBytesToRead)
            End If
            MaxNumberOfBytesToProcess = MaxNumberOfBytesToProcess - NumberOfBytesToRead

        End While

        CloseFiles(SourceFileReader, DestinationFileWriter)
        Return True
    End Function

    Private Function CleanXtraAtom(ByVal SourceFile As String, _
                                ByVal DestinationFile As String) As Boolean

        ' Initialize sections removal
        AtomToCleanFound = False
        ' These fields persist between runs, so the counter and the whole table are cleared before
        ' every clean.
        AtomCounter = 0
        Phase = 0
        For atomNbr As Integer = 0 To AtomLengthBytesToRemove.Length - 1
            AtomLengthBytesToRemove(atomNbr) = 0
        Next atomNbr

        ' Pass 1 of MP4 reading file: find the atom to clean
        If Not ParseSourceFile(SourceFile, DestinationFile, False) Then
            Return False
        End If
        System.Threading.Thread.Sleep(5000)

        ' Pass 2 of MP4 reading file: create the resulting file
        AtomCounter = 0
        ' AtomCounter was reset just above so phase 1 numbers atoms exactly as phase 0 did. Phase
        ' 1 moves progress into the second half of the bar.
        Phase = 1
        If AtomToCleanFound Then
            If Not ParseSourceFile(SourceFile, DestinationFile, True) Then
                Return False
            End If
        Else
            ' Without a removable atom the writing pass is skipped and the run reports failure.
            MsgBox(GetStringFromResource("ResStringNoXtraAtom"))
            Return False
        End If

        Return True
    End Function

    Private Sub ButtonCleanFile_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCleanFile.Click
        Dim SourceFile As String = TextBoxSourceFile.Text
        Dim DestinationFile As String = TextBoxDestinationFile.Text
        ' checking destinationfilename
        If (TextBoxSourceFile.Text = "") Or _
            (TextBoxDestinationFile.Text = "") Then
            MsgBox(GetStringFromResource("ResStringSelectSrcFile"))
            Return
        End If

        ' Starting a BackgroundWorker that is already running throws, so a second click is refused
        ' here.
        If BackgroundWorker1.IsBusy Then
            MsgBox(GetStringFromResource("ResStringBackgroundThreadBusy"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
            Return
        End If

        ' Dir returns an empty string when nothing matches, so a non-empty result means the
        ' destination exists. It is sent to the Recycle Bin before the worker starts. A cancel in
        ' the shell dialog, or a destination that cannot be removed, stops here.
        If Dir(DestinationFile) <> "" Then
            Dim Answer As MsgBoxResult
            Answer = MsgBox(GetStringFromResource("ResStringOverwrite"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, GetStringFromResource("ResStringWarning"))
            If Answer = MsgBoxResult.No Then
                Return
            End If ' user aborted the transaction
            Try
                My.Computer.FileSystem.DeleteFile(DestinationFile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.ThrowException)
            Catch ex As Exception
                MsgBox(ex.Message(), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
                Return
            End Try
        End If

        ' Start the asynchronous operation.
        ResetProgressBar()
        BackgroundWorker1.RunWorkerAsync(New String() {SourceFile, DestinationFile})


    End Sub

    Private Sub backgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Do some time-consuming work on this thread.
        Dim SourceFile As String = e.Argument(0)
        Dim DestinationFile As String = e.Argument(1)

        ' Kept in a field so the parsing helpers can report progress and check cancellation.
        worker = CType(sender, BackgroundWorker)
        ' Cycles 1, 2, 3, 4, 0. The note at completion shows when it is 1, i.e. on the 1st, 6th
        ' and 11th run, and only after a successful run.
        ExecutionCounter = (ExecutionCounter + 1) Mod 5
        Try
            ' Exceptions are caught here, so e.Error stays Nothing and a failure reaches
            ' RunWorkerCompleted as Result False.
            e.Result = CleanXtraAtom(SourceFile, DestinationFile)
        Catch ex As Exception
            e.Result = False
            MsgBox(ex.Message() & vbNewLine & vbNewLine & GetStringFromResource("ResStringContactWhenError"), MsgBoxStyle.Critical, GetStringFromResource("ResStringError"))
        End Try

    End Sub

    Private Sub backgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' This event will be raised on the UI thread.
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub backgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' This event will be raised on the UI thread when the worker is completed. 
        ' or cancellation is pending
        If e.Cancelled Then
            ' Nothing to show when the operation was cancelled
        ElseIf e.Error IsNot Nothing Then
            ' Do nothing. Error message is displayed by catch statement in background thread
            Return
        ElseIf e.Result = True Then ' success
            MsgBox(GetStringFromResource("ResStringCleanSuccessful1") & vbNewLine & vbNewLine _
                   & GetStringFromResource("ResStringCleanSuccessful2") & vbNewLine _
                   & GetStringFromResource("ResStringCleanSuccessful3") & vbNewLine _
                   & GetStringFromResource("ResStringCleanSuccessful4"), MsgBoxStyle.Information)
            If ExecutionCounter = 1 Then
                MsgBox(GetStringFromResource("ResStringNote1") & vbNewLine & GetStringFromResource("ResStringNote2"), MsgBoxStyle.Information)

            End If
        End If

    End Sub

    Private Sub ButtonSelectSource_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectSource.Click
        Dim SourceFile As String = String.Empty
        OpenFileDialog1.Filter = "mp4 files (*.mp4)|*.mp4"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SourceFile = OpenFileDialog1.FileName
            If SourceFile IsNot Nothing Then
                ' Process input if the user clicked OK.
                TextBoxSourceFile.Text = SourceFile

                ' By default name output as originalname_clean.ext
                Dim strStrippedName As String
                Dim strExtension As String
                Dim strPath As String
                strStrippedName = System.IO.Path.GetFileNameWithoutExtension(SourceFile)
                strExtension = System.IO.Path.GetExtension(SourceFile)
                strPath = System.IO.Path.GetDirectoryName(SourceFile)
                ' Example: clip.mp4 in a folder gives clip_clean.mp4 in the same folder.
                TextBoxDestinationFile.Text = (strPath & "\" & strStrippedName & "_clean" & strExtension)
            End If
        End If
        ResetProgressBar()
    End Sub

    ''' <summary>
    ''' The designer sets WorkerSupportsCancellation to True, so CancelAsync is always requested.
    ''' The worker only notices it at the next atom.
    ''' </summary>
    Private Sub ButtonExit_Click(sender As System.Object, e As System.EventArgs) Handles ButtonExit.Click

        ' If the button was clicked after a cleaning procedure lauched.
        ' Must stop te procedure
        If BackgroundWorker1.WorkerSupportsCancellation = True Then
            ' Cancel the asynchronous operation.
            BackgroundWorker1.CancelAsync()
        End If
        ' Close the form, which closes the application.
        Me.Close()
    End Sub

    Private Sub ButtonAbout_Click(sender As Object, e As EventArgs) Handles ButtonAbout.Click
        AboutForm.ShowDialog()
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub RadioButtonEnglish_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonEnglish.CheckedChanged
        SetCurrentLanguage(LANGUAGE_ENGLISH)
        SetControlTexts()
    End Sub

    Private Sub RadioButtonFrench_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonFrench.CheckedChanged
        SetCurrentLanguage(LANGUAGE_FRENCH)
        SetControlTexts()
    End Sub

    Private Sub ButtonDonate_Click(sender As Object, e As EventArgs) Handles ButtonDonate.Click
        Dim EncodedDonateLink As String
        If (CurrentLanguage = LANGUAGE_ENGLISH) Then
            EncodedDonateLink = "ÃïÒ" & ChrW(&H93) & ChrW(&HA0) & ChrW(&HAD) & "Ę¡ÐíÍ" & ChrW(&H95) & "ÇàŘ²ÀÜÊ" & ChrW(&H8C) & "ÙñŘ¦Ïò¿" & ChrW(&H95) & "Ë¬œ©ÈßÍQÉíŖoÀéÅ" & ChrW(&H8F) & "Ïñőo¿êÌ" & ChrW(&H84) & "ÚãĘ"
        Else
            EncodedDonateLink = "ÃïÒ" & ChrW(&H93) & ChrW(&HA0) & ChrW(&HAD) & "Ę¡ÐíÍ" & ChrW(&H95) & "ÇàŘ²ÀÜÊ" & ChrW(&H8C) & "ÙñŘ¦Ïò¿" & ChrW(&H95) & "Ë¬œ©ÈßÍQÉíŖoÁí¿" & ChrW(&H91) & "ōßŒ³" & ChrW(&H8A) & "á¿" & ChrW(&H8C) & "ØãĖµÉ¨Â" & ChrW(&H92) & "Ô" & ChrW(&HAD)
        End If
        Process.Start(Decr(EncodedDonateLink, "@[{^#f~é"))

    End Sub


End Class
