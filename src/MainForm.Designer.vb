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
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.ProgramNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MergeWithBreakpointsRadioButton = New System.Windows.Forms.RadioButton()
        Me.MergeRadioButton = New System.Windows.Forms.RadioButton()
        Me.ParallelismRadioButton = New System.Windows.Forms.RadioButton()
        Me.BreakPointsRadioButton = New System.Windows.Forms.RadioButton()
        Me.SequentialRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AuthorTextBox = New System.Windows.Forms.TextBox()
        Me.FilesGroupBox = New System.Windows.Forms.GroupBox()
        Me.FileName5TextBox = New System.Windows.Forms.TextBox()
        Me.FileName5Label = New System.Windows.Forms.Label()
        Me.FileName4TextBox = New System.Windows.Forms.TextBox()
        Me.FileName4Label = New System.Windows.Forms.Label()
        Me.FileName3TextBox = New System.Windows.Forms.TextBox()
        Me.FileName3Label = New System.Windows.Forms.Label()
        Me.FileName2TextBox = New System.Windows.Forms.TextBox()
        Me.FileName2Label = New System.Windows.Forms.Label()
        Me.NumberOfFilesNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.NumberOfFilesLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FileName1TextBox = New System.Windows.Forms.TextBox()
        Me.FileName1Label = New System.Windows.Forms.Label()
        Me.KeysGroupBox = New System.Windows.Forms.GroupBox()
        Me.Pic5TextBox = New System.Windows.Forms.TextBox()
        Me.Pic4TextBox = New System.Windows.Forms.TextBox()
        Me.Pic3TextBox = New System.Windows.Forms.TextBox()
        Me.Pic2TextBox = New System.Windows.Forms.TextBox()
        Me.Pic1TextBox = New System.Windows.Forms.TextBox()
        Me.Pic5Label = New System.Windows.Forms.Label()
        Me.Pic4Label = New System.Windows.Forms.Label()
        Me.Pic3Label = New System.Windows.Forms.Label()
        Me.Pic2Label = New System.Windows.Forms.Label()
        Me.Pic1Label = New System.Windows.Forms.Label()
        Me.Key5Label = New System.Windows.Forms.Label()
        Me.Key4Label = New System.Windows.Forms.Label()
        Me.Key3Label = New System.Windows.Forms.Label()
        Me.Key2Label = New System.Windows.Forms.Label()
        Me.Key1Label = New System.Windows.Forms.Label()
        Me.Key5TextBox = New System.Windows.Forms.TextBox()
        Me.Key4TextBox = New System.Windows.Forms.TextBox()
        Me.Key3TextBox = New System.Windows.Forms.TextBox()
        Me.Key2TextBox = New System.Windows.Forms.TextBox()
        Me.Key1TextBox = New System.Windows.Forms.TextBox()
        Me.NumberOfBreakpointsNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.NumberOfBreakpointsLabel = New System.Windows.Forms.Label()
        Me.GenerateButton = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ProgramIdTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.FilesGroupBox.SuspendLayout()
        CType(Me.NumberOfFilesNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KeysGroupBox.SuspendLayout()
        CType(Me.NumberOfBreakpointsNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(658, 4)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(59, 23)
        Me.BrowseButton.TabIndex = 23
        Me.BrowseButton.Text = "Browse"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'ProgramNameTextBox
        '
        Me.ProgramNameTextBox.Location = New System.Drawing.Point(132, 6)
        Me.ProgramNameTextBox.Name = "ProgramNameTextBox"
        Me.ProgramNameTextBox.Size = New System.Drawing.Size(505, 20)
        Me.ProgramNameTextBox.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Program name:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MergeWithBreakpointsRadioButton)
        Me.GroupBox1.Controls.Add(Me.MergeRadioButton)
        Me.GroupBox1.Controls.Add(Me.ParallelismRadioButton)
        Me.GroupBox1.Controls.Add(Me.BreakPointsRadioButton)
        Me.GroupBox1.Controls.Add(Me.SequentialRadioButton)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 82)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(146, 331)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Model type"
        '
        'MergeWithBreakpointsRadioButton
        '
        Me.MergeWithBreakpointsRadioButton.AutoSize = True
        Me.MergeWithBreakpointsRadioButton.Location = New System.Drawing.Point(7, 236)
        Me.MergeWithBreakpointsRadioButton.Name = "MergeWithBreakpointsRadioButton"
        Me.MergeWithBreakpointsRadioButton.Size = New System.Drawing.Size(135, 17)
        Me.MergeWithBreakpointsRadioButton.TabIndex = 4
        Me.MergeWithBreakpointsRadioButton.Text = "Merge with breakpoints"
        Me.MergeWithBreakpointsRadioButton.UseVisualStyleBackColor = True
        '
        'MergeRadioButton
        '
        Me.MergeRadioButton.AutoSize = True
        Me.MergeRadioButton.Location = New System.Drawing.Point(7, 201)
        Me.MergeRadioButton.Name = "MergeRadioButton"
        Me.MergeRadioButton.Size = New System.Drawing.Size(55, 17)
        Me.MergeRadioButton.TabIndex = 3
        Me.MergeRadioButton.Text = "Merge"
        Me.MergeRadioButton.UseVisualStyleBackColor = True
        '
        'ParallelismRadioButton
        '
        Me.ParallelismRadioButton.AutoSize = True
        Me.ParallelismRadioButton.Location = New System.Drawing.Point(7, 169)
        Me.ParallelismRadioButton.Name = "ParallelismRadioButton"
        Me.ParallelismRadioButton.Size = New System.Drawing.Size(74, 17)
        Me.ParallelismRadioButton.TabIndex = 2
        Me.ParallelismRadioButton.Text = "Parallelism"
        Me.ParallelismRadioButton.UseVisualStyleBackColor = True
        '
        'BreakPointsRadioButton
        '
        Me.BreakPointsRadioButton.AutoSize = True
        Me.BreakPointsRadioButton.Location = New System.Drawing.Point(7, 90)
        Me.BreakPointsRadioButton.Name = "BreakPointsRadioButton"
        Me.BreakPointsRadioButton.Size = New System.Drawing.Size(84, 17)
        Me.BreakPointsRadioButton.TabIndex = 1
        Me.BreakPointsRadioButton.Text = "Break points"
        Me.BreakPointsRadioButton.UseVisualStyleBackColor = True
        '
        'SequentialRadioButton
        '
        Me.SequentialRadioButton.AutoSize = True
        Me.SequentialRadioButton.Location = New System.Drawing.Point(7, 35)
        Me.SequentialRadioButton.Name = "SequentialRadioButton"
        Me.SequentialRadioButton.Size = New System.Drawing.Size(75, 17)
        Me.SequentialRadioButton.TabIndex = 0
        Me.SequentialRadioButton.Text = "Sequential"
        Me.SequentialRadioButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "AUTHOR:"
        '
        'AuthorTextBox
        '
        Me.AuthorTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AuthorTextBox.Location = New System.Drawing.Point(132, 50)
        Me.AuthorTextBox.Name = "AuthorTextBox"
        Me.AuthorTextBox.Size = New System.Drawing.Size(177, 20)
        Me.AuthorTextBox.TabIndex = 2
        '
        'FilesGroupBox
        '
        Me.FilesGroupBox.Controls.Add(Me.FileName5TextBox)
        Me.FilesGroupBox.Controls.Add(Me.FileName5Label)
        Me.FilesGroupBox.Controls.Add(Me.FileName4TextBox)
        Me.FilesGroupBox.Controls.Add(Me.FileName4Label)
        Me.FilesGroupBox.Controls.Add(Me.FileName3TextBox)
        Me.FilesGroupBox.Controls.Add(Me.FileName3Label)
        Me.FilesGroupBox.Controls.Add(Me.FileName2TextBox)
        Me.FilesGroupBox.Controls.Add(Me.FileName2Label)
        Me.FilesGroupBox.Controls.Add(Me.NumberOfFilesNumericUpDown)
        Me.FilesGroupBox.Controls.Add(Me.NumberOfFilesLabel)
        Me.FilesGroupBox.Controls.Add(Me.Label2)
        Me.FilesGroupBox.Controls.Add(Me.FileName1TextBox)
        Me.FilesGroupBox.Controls.Add(Me.FileName1Label)
        Me.FilesGroupBox.Location = New System.Drawing.Point(167, 99)
        Me.FilesGroupBox.Name = "FilesGroupBox"
        Me.FilesGroupBox.Size = New System.Drawing.Size(291, 278)
        Me.FilesGroupBox.TabIndex = 28
        Me.FilesGroupBox.TabStop = False
        Me.FilesGroupBox.Text = "Files"
        '
        'FileName5TextBox
        '
        Me.FileName5TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FileName5TextBox.Location = New System.Drawing.Point(56, 167)
        Me.FileName5TextBox.Name = "FileName5TextBox"
        Me.FileName5TextBox.Size = New System.Drawing.Size(177, 20)
        Me.FileName5TextBox.TabIndex = 39
        Me.FileName5TextBox.Visible = False
        '
        'FileName5Label
        '
        Me.FileName5Label.AutoSize = True
        Me.FileName5Label.Location = New System.Drawing.Point(6, 170)
        Me.FileName5Label.Name = "FileName5Label"
        Me.FileName5Label.Size = New System.Drawing.Size(25, 13)
        Me.FileName5Label.TabIndex = 40
        Me.FileName5Label.Text = "5th:"
        Me.FileName5Label.Visible = False
        '
        'FileName4TextBox
        '
        Me.FileName4TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FileName4TextBox.Location = New System.Drawing.Point(56, 141)
        Me.FileName4TextBox.Name = "FileName4TextBox"
        Me.FileName4TextBox.Size = New System.Drawing.Size(177, 20)
        Me.FileName4TextBox.TabIndex = 37
        Me.FileName4TextBox.Visible = False
        '
        'FileName4Label
        '
        Me.FileName4Label.AutoSize = True
        Me.FileName4Label.Location = New System.Drawing.Point(6, 144)
        Me.FileName4Label.Name = "FileName4Label"
        Me.FileName4Label.Size = New System.Drawing.Size(25, 13)
        Me.FileName4Label.TabIndex = 38
        Me.FileName4Label.Text = "4th:"
        Me.FileName4Label.Visible = False
        '
        'FileName3TextBox
        '
        Me.FileName3TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FileName3TextBox.Location = New System.Drawing.Point(56, 115)
        Me.FileName3TextBox.Name = "FileName3TextBox"
        Me.FileName3TextBox.Size = New System.Drawing.Size(177, 20)
        Me.FileName3TextBox.TabIndex = 35
        Me.FileName3TextBox.Visible = False
        '
        'FileName3Label
        '
        Me.FileName3Label.AutoSize = True
        Me.FileName3Label.Location = New System.Drawing.Point(6, 118)
        Me.FileName3Label.Name = "FileName3Label"
        Me.FileName3Label.Size = New System.Drawing.Size(25, 13)
        Me.FileName3Label.TabIndex = 36
        Me.FileName3Label.Text = "3th:"
        Me.FileName3Label.Visible = False
        '
        'FileName2TextBox
        '
        Me.FileName2TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FileName2TextBox.Location = New System.Drawing.Point(56, 89)
        Me.FileName2TextBox.Name = "FileName2TextBox"
        Me.FileName2TextBox.Size = New System.Drawing.Size(177, 20)
        Me.FileName2TextBox.TabIndex = 33
        Me.FileName2TextBox.Visible = False
        '
        'FileName2Label
        '
        Me.FileName2Label.AutoSize = True
        Me.FileName2Label.Location = New System.Drawing.Point(6, 92)
        Me.FileName2Label.Name = "FileName2Label"
        Me.FileName2Label.Size = New System.Drawing.Size(28, 13)
        Me.FileName2Label.TabIndex = 34
        Me.FileName2Label.Text = "2nd:"
        Me.FileName2Label.Visible = False
        '
        'NumberOfFilesNumericUpDown
        '
        Me.NumberOfFilesNumericUpDown.Location = New System.Drawing.Point(94, 16)
        Me.NumberOfFilesNumericUpDown.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumberOfFilesNumericUpDown.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumberOfFilesNumericUpDown.Name = "NumberOfFilesNumericUpDown"
        Me.NumberOfFilesNumericUpDown.Size = New System.Drawing.Size(48, 20)
        Me.NumberOfFilesNumericUpDown.TabIndex = 32
        Me.NumberOfFilesNumericUpDown.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumberOfFilesNumericUpDown.Visible = False
        '
        'NumberOfFilesLabel
        '
        Me.NumberOfFilesLabel.AutoSize = True
        Me.NumberOfFilesLabel.Location = New System.Drawing.Point(6, 18)
        Me.NumberOfFilesLabel.Name = "NumberOfFilesLabel"
        Me.NumberOfFilesLabel.Size = New System.Drawing.Size(80, 13)
        Me.NumberOfFilesLabel.TabIndex = 31
        Me.NumberOfFilesLabel.Text = "Number of files:"
        Me.NumberOfFilesLabel.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(91, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Filenames"
        '
        'FileName1TextBox
        '
        Me.FileName1TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FileName1TextBox.Location = New System.Drawing.Point(56, 61)
        Me.FileName1TextBox.Name = "FileName1TextBox"
        Me.FileName1TextBox.Size = New System.Drawing.Size(177, 20)
        Me.FileName1TextBox.TabIndex = 0
        '
        'FileName1Label
        '
        Me.FileName1Label.AutoSize = True
        Me.FileName1Label.Location = New System.Drawing.Point(6, 64)
        Me.FileName1Label.Name = "FileName1Label"
        Me.FileName1Label.Size = New System.Drawing.Size(24, 13)
        Me.FileName1Label.TabIndex = 27
        Me.FileName1Label.Text = "1st:"
        '
        'KeysGroupBox
        '
        Me.KeysGroupBox.Controls.Add(Me.Pic5TextBox)
        Me.KeysGroupBox.Controls.Add(Me.Pic4TextBox)
        Me.KeysGroupBox.Controls.Add(Me.Pic3TextBox)
        Me.KeysGroupBox.Controls.Add(Me.Pic2TextBox)
        Me.KeysGroupBox.Controls.Add(Me.Pic1TextBox)
        Me.KeysGroupBox.Controls.Add(Me.Pic5Label)
        Me.KeysGroupBox.Controls.Add(Me.Pic4Label)
        Me.KeysGroupBox.Controls.Add(Me.Pic3Label)
        Me.KeysGroupBox.Controls.Add(Me.Pic2Label)
        Me.KeysGroupBox.Controls.Add(Me.Pic1Label)
        Me.KeysGroupBox.Controls.Add(Me.Key5Label)
        Me.KeysGroupBox.Controls.Add(Me.Key4Label)
        Me.KeysGroupBox.Controls.Add(Me.Key3Label)
        Me.KeysGroupBox.Controls.Add(Me.Key2Label)
        Me.KeysGroupBox.Controls.Add(Me.Key1Label)
        Me.KeysGroupBox.Controls.Add(Me.Key5TextBox)
        Me.KeysGroupBox.Controls.Add(Me.Key4TextBox)
        Me.KeysGroupBox.Controls.Add(Me.Key3TextBox)
        Me.KeysGroupBox.Controls.Add(Me.Key2TextBox)
        Me.KeysGroupBox.Controls.Add(Me.Key1TextBox)
        Me.KeysGroupBox.Controls.Add(Me.NumberOfBreakpointsNumericUpDown)
        Me.KeysGroupBox.Controls.Add(Me.NumberOfBreakpointsLabel)
        Me.KeysGroupBox.Location = New System.Drawing.Point(486, 99)
        Me.KeysGroupBox.Name = "KeysGroupBox"
        Me.KeysGroupBox.Size = New System.Drawing.Size(394, 250)
        Me.KeysGroupBox.TabIndex = 30
        Me.KeysGroupBox.TabStop = False
        Me.KeysGroupBox.Text = "Keys"
        Me.KeysGroupBox.Visible = False
        '
        'Pic5TextBox
        '
        Me.Pic5TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Pic5TextBox.Location = New System.Drawing.Point(260, 139)
        Me.Pic5TextBox.Name = "Pic5TextBox"
        Me.Pic5TextBox.Size = New System.Drawing.Size(105, 20)
        Me.Pic5TextBox.TabIndex = 11
        '
        'Pic4TextBox
        '
        Me.Pic4TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Pic4TextBox.Location = New System.Drawing.Point(260, 114)
        Me.Pic4TextBox.Name = "Pic4TextBox"
        Me.Pic4TextBox.Size = New System.Drawing.Size(105, 20)
        Me.Pic4TextBox.TabIndex = 9
        '
        'Pic3TextBox
        '
        Me.Pic3TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Pic3TextBox.Location = New System.Drawing.Point(260, 89)
        Me.Pic3TextBox.Name = "Pic3TextBox"
        Me.Pic3TextBox.Size = New System.Drawing.Size(105, 20)
        Me.Pic3TextBox.TabIndex = 7
        '
        'Pic2TextBox
        '
        Me.Pic2TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Pic2TextBox.Location = New System.Drawing.Point(260, 66)
        Me.Pic2TextBox.Name = "Pic2TextBox"
        Me.Pic2TextBox.Size = New System.Drawing.Size(105, 20)
        Me.Pic2TextBox.TabIndex = 5
        '
        'Pic1TextBox
        '
        Me.Pic1TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Pic1TextBox.Location = New System.Drawing.Point(260, 42)
        Me.Pic1TextBox.Name = "Pic1TextBox"
        Me.Pic1TextBox.Size = New System.Drawing.Size(105, 20)
        Me.Pic1TextBox.TabIndex = 3
        '
        'Pic5Label
        '
        Me.Pic5Label.AutoSize = True
        Me.Pic5Label.Location = New System.Drawing.Point(227, 146)
        Me.Pic5Label.Name = "Pic5Label"
        Me.Pic5Label.Size = New System.Drawing.Size(27, 13)
        Me.Pic5Label.TabIndex = 46
        Me.Pic5Label.Text = "PIC:"
        '
        'Pic4Label
        '
        Me.Pic4Label.AutoSize = True
        Me.Pic4Label.Location = New System.Drawing.Point(227, 121)
        Me.Pic4Label.Name = "Pic4Label"
        Me.Pic4Label.Size = New System.Drawing.Size(27, 13)
        Me.Pic4Label.TabIndex = 45
        Me.Pic4Label.Text = "PIC:"
        '
        'Pic3Label
        '
        Me.Pic3Label.AutoSize = True
        Me.Pic3Label.Location = New System.Drawing.Point(227, 96)
        Me.Pic3Label.Name = "Pic3Label"
        Me.Pic3Label.Size = New System.Drawing.Size(27, 13)
        Me.Pic3Label.TabIndex = 44
        Me.Pic3Label.Text = "PIC:"
        '
        'Pic2Label
        '
        Me.Pic2Label.AutoSize = True
        Me.Pic2Label.Location = New System.Drawing.Point(227, 72)
        Me.Pic2Label.Name = "Pic2Label"
        Me.Pic2Label.Size = New System.Drawing.Size(27, 13)
        Me.Pic2Label.TabIndex = 43
        Me.Pic2Label.Text = "PIC:"
        '
        'Pic1Label
        '
        Me.Pic1Label.AutoSize = True
        Me.Pic1Label.Location = New System.Drawing.Point(227, 49)
        Me.Pic1Label.Name = "Pic1Label"
        Me.Pic1Label.Size = New System.Drawing.Size(27, 13)
        Me.Pic1Label.TabIndex = 42
        Me.Pic1Label.Text = "PIC:"
        '
        'Key5Label
        '
        Me.Key5Label.AutoSize = True
        Me.Key5Label.Location = New System.Drawing.Point(6, 146)
        Me.Key5Label.Name = "Key5Label"
        Me.Key5Label.Size = New System.Drawing.Size(37, 13)
        Me.Key5Label.TabIndex = 41
        Me.Key5Label.Text = "Key 5:"
        '
        'Key4Label
        '
        Me.Key4Label.AutoSize = True
        Me.Key4Label.Location = New System.Drawing.Point(6, 121)
        Me.Key4Label.Name = "Key4Label"
        Me.Key4Label.Size = New System.Drawing.Size(37, 13)
        Me.Key4Label.TabIndex = 40
        Me.Key4Label.Text = "Key 4:"
        '
        'Key3Label
        '
        Me.Key3Label.AutoSize = True
        Me.Key3Label.Location = New System.Drawing.Point(6, 96)
        Me.Key3Label.Name = "Key3Label"
        Me.Key3Label.Size = New System.Drawing.Size(37, 13)
        Me.Key3Label.TabIndex = 39
        Me.Key3Label.Text = "Key 3:"
        '
        'Key2Label
        '
        Me.Key2Label.AutoSize = True
        Me.Key2Label.Location = New System.Drawing.Point(6, 72)
        Me.Key2Label.Name = "Key2Label"
        Me.Key2Label.Size = New System.Drawing.Size(37, 13)
        Me.Key2Label.TabIndex = 38
        Me.Key2Label.Text = "Key 2:"
        '
        'Key1Label
        '
        Me.Key1Label.AutoSize = True
        Me.Key1Label.Location = New System.Drawing.Point(6, 49)
        Me.Key1Label.Name = "Key1Label"
        Me.Key1Label.Size = New System.Drawing.Size(37, 13)
        Me.Key1Label.TabIndex = 37
        Me.Key1Label.Text = "Key 1:"
        '
        'Key5TextBox
        '
        Me.Key5TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Key5TextBox.Location = New System.Drawing.Point(54, 139)
        Me.Key5TextBox.Name = "Key5TextBox"
        Me.Key5TextBox.Size = New System.Drawing.Size(154, 20)
        Me.Key5TextBox.TabIndex = 10
        '
        'Key4TextBox
        '
        Me.Key4TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Key4TextBox.Location = New System.Drawing.Point(54, 114)
        Me.Key4TextBox.Name = "Key4TextBox"
        Me.Key4TextBox.Size = New System.Drawing.Size(154, 20)
        Me.Key4TextBox.TabIndex = 8
        '
        'Key3TextBox
        '
        Me.Key3TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Key3TextBox.Location = New System.Drawing.Point(54, 89)
        Me.Key3TextBox.Name = "Key3TextBox"
        Me.Key3TextBox.Size = New System.Drawing.Size(154, 20)
        Me.Key3TextBox.TabIndex = 6
        '
        'Key2TextBox
        '
        Me.Key2TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Key2TextBox.Location = New System.Drawing.Point(54, 65)
        Me.Key2TextBox.Name = "Key2TextBox"
        Me.Key2TextBox.Size = New System.Drawing.Size(154, 20)
        Me.Key2TextBox.TabIndex = 4
        '
        'Key1TextBox
        '
        Me.Key1TextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Key1TextBox.Location = New System.Drawing.Point(54, 42)
        Me.Key1TextBox.Name = "Key1TextBox"
        Me.Key1TextBox.Size = New System.Drawing.Size(154, 20)
        Me.Key1TextBox.TabIndex = 2
        '
        'NumberOfBreakpointsNumericUpDown
        '
        Me.NumberOfBreakpointsNumericUpDown.Location = New System.Drawing.Point(133, 14)
        Me.NumberOfBreakpointsNumericUpDown.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumberOfBreakpointsNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumberOfBreakpointsNumericUpDown.Name = "NumberOfBreakpointsNumericUpDown"
        Me.NumberOfBreakpointsNumericUpDown.Size = New System.Drawing.Size(48, 20)
        Me.NumberOfBreakpointsNumericUpDown.TabIndex = 1
        Me.NumberOfBreakpointsNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumberOfBreakpointsLabel
        '
        Me.NumberOfBreakpointsLabel.AutoSize = True
        Me.NumberOfBreakpointsLabel.Location = New System.Drawing.Point(6, 16)
        Me.NumberOfBreakpointsLabel.Name = "NumberOfBreakpointsLabel"
        Me.NumberOfBreakpointsLabel.Size = New System.Drawing.Size(84, 13)
        Me.NumberOfBreakpointsLabel.TabIndex = 30
        Me.NumberOfBreakpointsLabel.Text = "Number of keys:"
        '
        'GenerateButton
        '
        Me.GenerateButton.Enabled = False
        Me.GenerateButton.Location = New System.Drawing.Point(330, 445)
        Me.GenerateButton.Name = "GenerateButton"
        Me.GenerateButton.Size = New System.Drawing.Size(59, 23)
        Me.GenerateButton.TabIndex = 3
        Me.GenerateButton.Text = "Generate"
        Me.GenerateButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "PROGRAM-ID:"
        '
        'ProgramIdTextBox
        '
        Me.ProgramIdTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ProgramIdTextBox.Location = New System.Drawing.Point(132, 28)
        Me.ProgramIdTextBox.Name = "ProgramIdTextBox"
        Me.ProgramIdTextBox.Size = New System.Drawing.Size(177, 20)
        Me.ProgramIdTextBox.TabIndex = 1
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(932, 475)
        Me.Controls.Add(Me.ProgramIdTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GenerateButton)
        Me.Controls.Add(Me.KeysGroupBox)
        Me.Controls.Add(Me.FilesGroupBox)
        Me.Controls.Add(Me.AuthorTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.ProgramNameTextBox)
        Me.Controls.Add(Me.Label8)
        Me.Name = "MainForm"
        Me.Text = "Generate COBOL Program"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FilesGroupBox.ResumeLayout(False)
        Me.FilesGroupBox.PerformLayout()
        CType(Me.NumberOfFilesNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KeysGroupBox.ResumeLayout(False)
        Me.KeysGroupBox.PerformLayout()
        CType(Me.NumberOfBreakpointsNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents ProgramNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MergeWithBreakpointsRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents MergeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ParallelismRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents BreakPointsRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SequentialRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AuthorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents FileName1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FileName1Label As System.Windows.Forms.Label
    Friend WithEvents KeysGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents NumberOfBreakpointsLabel As System.Windows.Forms.Label
    Friend WithEvents Key5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Key4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Key3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Key2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Key1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents NumberOfBreakpointsNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Key5Label As System.Windows.Forms.Label
    Friend WithEvents Key4Label As System.Windows.Forms.Label
    Friend WithEvents Key3Label As System.Windows.Forms.Label
    Friend WithEvents Key2Label As System.Windows.Forms.Label
    Friend WithEvents Key1Label As System.Windows.Forms.Label
    Friend WithEvents GenerateButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ProgramIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Pic5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Pic4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Pic3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Pic2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Pic1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Pic5Label As System.Windows.Forms.Label
    Friend WithEvents Pic4Label As System.Windows.Forms.Label
    Friend WithEvents Pic3Label As System.Windows.Forms.Label
    Friend WithEvents Pic2Label As System.Windows.Forms.Label
    Friend WithEvents Pic1Label As System.Windows.Forms.Label
    Friend WithEvents NumberOfFilesNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumberOfFilesLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FileName5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FileName5Label As System.Windows.Forms.Label
    Friend WithEvents FileName4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FileName4Label As System.Windows.Forms.Label
    Friend WithEvents FileName3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FileName3Label As System.Windows.Forms.Label
    Friend WithEvents FileName2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FileName2Label As System.Windows.Forms.Label

End Class
