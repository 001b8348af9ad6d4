<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.ButtonCleanFile = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonSelectSource = New System.Windows.Forms.Button()
        Me.TextBoxSourceFile = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxDestinationFile = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ButtonAbout = New System.Windows.Forms.Button()
        Me.ButtonDonate = New System.Windows.Forms.Button()
        Me.RadioButtonEnglish = New System.Windows.Forms.RadioButton()
        Me.RadioButtonFrench = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(839, 381)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(102, 42)
        Me.ButtonExit.TabIndex = 5
        Me.ButtonExit.Text = "xxx"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'ButtonCleanFile
        '
        Me.ButtonCleanFile.Location = New System.Drawing.Point(24, 381)
        Me.ButtonCleanFile.Name = "ButtonCleanFile"
        Me.ButtonCleanFile.Size = New System.Drawing.Size(593, 42)
        Me.ButtonCleanFile.TabIndex = 2
        Me.ButtonCleanFile.Text = "xxx"
        Me.ButtonCleanFile.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonSelectSource)
        Me.GroupBox1.Controls.Add(Me.TextBoxSourceFile)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 103)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(917, 86)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "xxx"
        '
        'ButtonSelectSource
        '
        Me.ButtonSelectSource.Location = New System.Drawing.Point(834, 50)
        Me.ButtonSelectSource.Name = "ButtonSelectSource"
        Me.ButtonSelectSource.Size = New System.Drawing.Size(68, 20)
        Me.ButtonSelectSource.TabIndex = 1
        Me.ButtonSelectSource.Text = "xxx"
        Me.ButtonSelectSource.UseVisualStyleBackColor = True
        '
        'TextBoxSourceFile
        '
        Me.TextBoxSourceFile.Location = New System.Drawing.Point(15, 50)
        Me.TextBoxSourceFile.Name = "TextBoxSourceFile"
        Me.TextBoxSourceFile.ReadOnly = True
        Me.TextBoxSourceFile.Size = New System.Drawing.Size(813, 20)
        Me.TextBoxSourceFile.TabIndex = 1
        Me.TextBoxSourceFile.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "xxx"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxDestinationFile)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 214)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(917, 86)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "xxx"
        '
        'TextBoxDestinationFile
        '
        Me.TextBoxDestinationFile.Location = New System.Drawing.Point(15, 35)
        Me.TextBoxDestinationFile.Name = "TextBoxDestinationFile"
        Me.TextBoxDestinationFile.ReadOnly = True
        Me.TextBoxDestinationFile.Size = New System.Drawing.Size(887, 20)
        Me.TextBoxDestinationFile.TabIndex = 2
        Me.TextBoxDestinationFile.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(24, 335)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(917, 23)
        Me.ProgressBar1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 316)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "xxx"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'ButtonAbout
        '
        Me.ButtonAbout.Location = New System.Drawing.Point(623, 381)
        Me.ButtonAbout.Name = "ButtonAbout"
        Me.ButtonAbout.Size = New System.Drawing.Size(102, 42)
        Me.ButtonAbout.TabIndex = 3
        Me.ButtonAbout.Text = "xxx"
        Me.ButtonAbout.UseVisualStyleBackColor = True
        '
        'ButtonDonate
        '
        Me.ButtonDonate.BackColor = System.Drawing.Color.Yellow
        Me.ButtonDonate.Location = New System.Drawing.Point(731, 381)
        Me.ButtonDonate.Name = "ButtonDonate"
        Me.ButtonDonate.Size = New System.Drawing.Size(102, 42)
        Me.ButtonDonate.TabIndex = 4
        Me.ButtonDonate.Text = "xxx"
        Me.ButtonDonate.UseVisualStyleBackColor = False
        '
        'RadioButtonEnglish
        '
        Me.RadioButtonEnglish.AutoSize = True
        Me.RadioButtonEnglish.Checked = True
        Me.RadioButtonEnglish.Location = New System.Drawing.Point(702, 27)
        Me.RadioButtonEnglish.Name = "RadioButtonEnglish"
        Me.RadioButtonEnglish.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonEnglish.TabIndex = 8
        Me.RadioButtonEnglish.TabStop = True
        Me.RadioButtonEnglish.UseVisualStyleBackColor = True
        '
        'RadioButtonFrench
        '
        Me.RadioButtonFrench.AutoSize = True
        Me.RadioButtonFrench.Location = New System.Drawing.Point(833, 27)
        Me.RadioButtonFrench.MaximumSize = New System.Drawing.Size(150, 30)
        Me.RadioButtonFrench.Name = "RadioButtonFrench"
        Me.RadioButtonFrench.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonFrench.TabIndex = 9
        Me.RadioButtonFrench.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.drapeau_France
        Me.PictureBox1.Location = New System.Drawing.Point(882, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(59, 33)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.drapeau_anglais_americain
        Me.PictureBox2.Location = New System.Drawing.Point(731, 9)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(59, 33)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(27, 12)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(663, 82)
        Me.RichTextBox1.TabIndex = 12
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = ""
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(972, 470)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.RadioButtonFrench)
        Me.Controls.Add(Me.RadioButtonEnglish)
        Me.Controls.Add(Me.ButtonDonate)
        Me.Controls.Add(Me.ButtonAbout)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonCleanFile)
        Me.Controls.Add(Me.ButtonExit)
        Me.Name = "MainForm"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents ButtonCleanFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSelectSource As System.Windows.Forms.Button
    Friend WithEvents TextBoxSourceFile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDestinationFile As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ButtonAbout As System.Windows.Forms.Button
    Friend WithEvents ButtonDonate As System.Windows.Forms.Button
    Friend WithEvents RadioButtonEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonFrench As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox

End Class
