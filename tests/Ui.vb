Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs a test's steps against a shown MainForm, pumping its messages, and answers each dialog the
''' program opens: a message box with Answer (its text kept in Messages), the file dialog with
''' FileToOpen, and the About box by handing it to OnAbout.
''' </summary>
Friend Class Ui
    Public Answer As DialogResult = DialogResult.OK
    Public FileToOpen As String
    Public OnAbout As Action(Of AboutForm)
    Public ReadOnly Messages As New List(Of String)
    Public Form As MainForm
    Private ReadOnly Handled As New HashSet(Of Form)

    ''' <summary>
    ''' One thread serves every test: Mono's Windows Forms posts a BackgroundWorker's completion to
    ''' the first thread that showed a form, so every form must live on that thread.
    ''' </summary>
    Private Shared ReadOnly Jobs As New BlockingCollection(Of Action)

    Shared Sub New()
        Dim thread As New Thread(Sub() ServeJobs()) With {.IsBackground = True}
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
    End Sub

    Private Shared Sub ServeJobs()
        For Each job As Action In Jobs.GetConsumingEnumerable()
            job()
        Next
    End Sub

    Public Sub Run(steps As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Jobs.Add(
            Sub()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick, AddressOf AnswerDialogs
                timer.Start()
                Try
                    Form = New MainForm()
                    Form.Show()
                    steps()
                Catch ex As Exception
                    failure = ex
                End Try
                timer.Stop()
                If Not Form.IsDisposed Then Form.Close()
                done.Set()
            End Sub)
        done.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    ''' <summary>Clicks the button and pumps messages until the worker it may start has finished.</summary>
    Public Sub Click(button As Button)
        button.PerformClick()
        WaitWhile(Function() Form.BackgroundWorker1.IsBusy)
    End Sub

    Private Sub WaitWhile(condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(600)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
            If Now > deadline Then Throw New TimeoutException(String.Join(" | ", Messages))
        Loop While condition()
        Application.DoEvents()
    End Sub

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Dim kind As String = dialog.GetType().Name
            If kind = "MainForm" OrElse Not Handled.Add(dialog) Then Continue For
            If kind = "MessageBoxForm" Then
                Messages.Add(Field(dialog, "msgbox_text"))
                dialog.BeginInvoke(New Action(Sub() dialog.DialogResult = Answer))
            ElseIf kind = "AboutForm" Then
                Try
                    OnAbout(dialog)
                Finally
                    dialog.Close()
                End Try
            ElseIf kind = "DialogForm" Then
                Field(Form.OpenFileDialog1, "fileNameComboBox").Text = FileToOpen
                Field(Form.OpenFileDialog1, "openSaveButton").PerformClick()
            End If
        Next
    End Sub

    ''' <summary>Reads a private field of the Mono Windows Forms dialogs that the program shows.</summary>
    Private Shared Function Field(owner As Object, name As String) As Object
        Dim type As Type = owner.GetType()
        Dim info As FieldInfo = type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
        Do While info Is Nothing
            type = type.BaseType
            info = type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
        Loop
        Return info.GetValue(owner)
    End Function
End Class
