''' <summary>
''' Drives MainForm as the program builds it. All tests sit in this one class, so xunit runs them
''' in one collection, one after another. Generate is never clicked: while the expiry check is in
''' force its End stops the test run, so generation is tested behind the check.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' Holds the form made by NewForm so that Dispose can free it; xunit builds a new instance of
    ''' this class for each test and disposes it afterwards, and each test calls NewForm once.
    ''' </summary>
    Private _form As MainForm

    ''' <summary>
    ''' Runs after every test, so the form is closed before the next test in the collection starts;
    ''' it does nothing in a test that never built a form.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If _form IsNot Nothing Then
            _form.Dispose()
        End If
    End Sub

    Private Function NewForm() As MainForm
        _form = New MainForm
        ' Showing the form matters: in WinForms a control's Visible reads False while its parent
        ' form is hidden, so the visibility asserts need a shown form.
        _form.Show()
        Return _form
    End Function

    ''' <summary>
    ''' A shown form with the header, all five keys and PICs and all five file names filled.
    ''' </summary>
    Private Function NewFilledForm(ByVal vNumberOfKeys As Integer, ByVal vNumberOfFiles As Integer) As MainForm
        Dim vForm As MainForm = NewForm()
        vForm.ProgramNameTextBox.Text = "TEST.CBL"
        vForm.ProgramIdTextBox.Text = "TESTPGM"
        vForm.AuthorTextBox.Text = "TESTER"
        vForm.NumberOfBreakpointsNumericUpDown.Value = vNumberOfKeys
        vForm.NumberOfFilesNumericUpDown.Value = vNumberOfFiles
        ' All five slots are filled whatever the counts say, so hidden slots hold values too; for
        ' i = 3 this gives KEY3, X(3) and FILE3.
        For i As Integer = 1 To 5
            vForm.GetTextbox("Key", i).Text = "KEY" & i
            vForm.GetTextbox("Pic", i).Text = "X(" & i & ")"
            vForm.GetTextbox("FileName", i).Text = "FILE" & i
        Next
        Return vForm
    End Function

    ''' <summary>
    ''' Checks the model type, then runs what Generate runs behind its expiry check and returns the
    ''' source built in the form's private buffer.
    ''' </summary>
    Private Function Generate(ByVal vForm As MainForm, ByVal vModel As RadioButton) As String
        ' The model button is checked before Initialize. The Boolean that Initialize returns is
        ' dropped, so the divisions are built even while the expiry check is in force.
        vModel.Checked = True
        vForm.Initialize()
        vForm.GenerateIdentificationDivision()
        vForm.GenerateEnvironmentDivision()
        vForm.GenerateDataDivision()
        vForm.GenerateProcedureDivision()
        ' GetField returns Nothing if the private field is renamed, and then GetValue throws, so a
        ' rename of _buffer fails every generation test.
        Return CStr(GetType(MainForm).GetField("_buffer", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(vForm))
    End Function

    <Fact>
    Public Sub LoadRestoresSavedValues()
        ' SaveSetting writes to the VB program settings in the registry, and these values stay
        ' there after the test.
        SaveSetting("GenCobol", "General", "ProgramName", "SAVED.CBL")
        SaveSetting("GenCobol", "General", "ProgramId", "SAVEDPGM")
        SaveSetting("GenCobol", "General", "Author", "SAVER")
        SaveSetting("GenCobol", "Keys", "NumberOfKeys", "3")
        SaveSetting("GenCobol", "Keys", "Key2", "SAVEDKEY")
        SaveSetting("GenCobol", "Keys", "Pic2", "9(8)")
        SaveSetting("GenCobol", "Files", "NumberOfFiles", "4")
        SaveSetting("GenCobol", "Files", "FileName3", "SAVEDFILE")

        Dim vForm As MainForm = NewForm()

        Assert.Equal("SAVED.CBL", vForm.ProgramNameTextBox.Text)
        Assert.Equal("SAVEDPGM", vForm.ProgramIdTextBox.Text)
        Assert.Equal("SAVER", vForm.AuthorTextBox.Text)
        ' NumericUpDown.Value is a Decimal, so the expected value is written as 3D to match its
        ' type.
        Assert.Equal(3D, vForm.NumberOfBreakpointsNumericUpDown.Value)
        Assert.Equal("SAVEDKEY", vForm.Key2TextBox.Text)
        Assert.Equal("9(8)", vForm.Pic2TextBox.Text)
        Assert.Equal(4D, vForm.NumberOfFilesNumericUpDown.Value)
        Assert.Equal("SAVEDFILE", vForm.FileName3TextBox.Text)
        ' No model type is saved above, so this asserts that Sequential is checked when a form
        ' starts.
        Assert.True(vForm.SequentialRadioButton.Checked)
    End Sub

    <Fact>
    Public Sub EachModelTypeShowsItsOwnFields()
        ' Sequential is checked here, and with four files set only the first file name shows.
        Dim vForm As MainForm = NewFilledForm(1, 4)
        Assert.False(vForm.KeysGroupBox.Visible)
        Assert.False(vForm.FileName2TextBox.Visible)

        vForm.MergeRadioButton.Checked = True
        Assert.True(vForm.NumberOfBreakpointsLabel.Visible)
        Assert.True(vForm.NumberOfFilesNumericUpDown.Visible)
        For i As Integer = 1 To 4
            Assert.True(vForm.GetTextbox("FileName", i).Visible)
        Next
        Assert.False(vForm.FileName5TextBox.Visible)

        ' Parallelism shows exactly two file names even though the count is four.
        vForm.ParallelismRadioButton.Checked = True
        Assert.True(vForm.KeysGroupBox.Visible)
        Assert.True(vForm.FileName2TextBox.Visible)
        Assert.False(vForm.FileName3TextBox.Visible)
    End Sub

    <Fact>
    Public Sub GenerateStaysDisabledWhileARequiredFieldIsEmpty()
        Dim vForm As MainForm = NewFilledForm(2, 2)
        ' The button's Enabled state follows each text change, both when a field is cleared and
        ' when it is refilled.
        vForm.BreakPointsRadioButton.Checked = True
        vForm.Key2TextBox.Text = ""
        Assert.False(vForm.GenerateButton.Enabled)

        vForm.Key2TextBox.Text = "KEY2"
        Assert.True(vForm.GenerateButton.Enabled)

        vForm.MergeRadioButton.Checked = True
        vForm.FileName2TextBox.Text = ""
        Assert.False(vForm.GenerateButton.Enabled)
    End Sub

    <Fact>
    Public Sub ExpiryCheckIsInForce()
        ' Initialize returns False while the check is in force.
        Assert.False(NewForm().Initialize())
    End Sub

    <Fact>
    Public Sub SequentialReadsOneFileOfPlainRecords()
        Dim vForm As MainForm = NewFilledForm(1, 2)
        Dim vText As String = Generate(vForm, vForm.SequentialRadioButton)
        Assert.Contains("01  I01-R-FD", vText)
        Assert.Contains("PIC X(100).", vText)
        Assert.Contains("C-READ-FILE1", vText)
        ' Two files are set, but Sequential builds only the I01 file.
        Assert.DoesNotContain("I02-", vText)
    End Sub

    <Fact>
    Public Sub BreakPointsWithFiveKeysGiveEachKeyItsSectionsAndFallingBreakValues()
        Dim vForm As MainForm = NewFilledForm(5, 2)
        Dim vText As String = Generate(vForm, vForm.BreakPointsRadioButton)
        Assert.Contains("D-BREAK", vText)
        ' Each string gives the section prefixes for one key: its first letter for INIT, its
        ' second for FINISH, so key 1 gets U-INIT-KEY1 and V-FINISH-KEY1.
        Dim vLetters() As String = {"UV", "ST", "QR", "NO", "LM"}
        Dim vPrevious As Integer = 9
        For i As Integer = 1 To 5
            Assert.Contains(vLetters(i - 1)(0) & "-INIT-KEY" & i, vText)
            Assert.Contains(vLetters(i - 1)(1) & "-FINISH-KEY" & i, vText)
            ' The single digit captured must fall strictly from key to key, starting below 9, so
            ' key 5's value is at most 4.
            Dim vMatch = System.Text.RegularExpressions.Regex.Match(vText, "SW01-I01-END-OF-KEY" & i & " +VALUE (\d) THRU 9\.")
            Assert.True(vMatch.Success)
            Dim vValue As Integer = CInt(vMatch.Groups(1).Value)
            Assert.True(vValue < vPrevious)
            vPrevious = vValue
        Next
        Assert.Matches("SW01-I01-END-OF-FILE +VALUE 9\.", vText)
    End Sub

    <Fact>
    Public Sub ParallelismReadsTheSecondFileForward()
        Dim vForm As MainForm = NewFilledForm(1, 4)
        ' The second file gets its own name so that its READ and ASSIGN lines can be found by that
        ' name.
        vForm.FileName2TextBox.Text = "TRANSACTIONS2"
        Dim vText As String = Generate(vForm, vForm.ParallelismRadioButton)
        Assert.Contains("D-PARALLELISM", vText)
        Assert.Contains("READ I02-TRANSACTIONS2", vText)
        Assert.Contains("ASSIGN TO ""TRANSACTIONS2""", vText)
        Assert.Contains("GO TO B-EXIT", vText)
        Assert.DoesNotContain("GO TO D-EXIT", vText)
        ' Four files are set, but no third file appears.
        Assert.DoesNotContain("I03-", vText)
    End Sub

    <Fact>
    Public Sub MergeReadsEachFileAndSelectsTheLowestKey()
        Dim vForm As MainForm = NewFilledForm(1, 3)
        Dim vText As String = Generate(vForm, vForm.MergeRadioButton)
        Assert.Contains("D-SELECT-NEXT", vText)
        ' Each file gets its own read paragraph with a letter prefix: CA, CB and CC for three
        ' files, and no CD.
        Assert.Contains("CA-READ-I01", vText)
        Assert.Contains("CB-READ-I02", vText)
        Assert.Contains("CC-READ-I03", vText)
        Assert.DoesNotContain("CD-READ", vText)
        ' With three files, the table is expected to declare OCCURS 4.
        Assert.Contains("OCCURS 4", vText)
    End Sub

    <Fact>
    Public Sub MergeWithBreakpointsAndFiveKeysAddsTheBreakSection()
        Dim vForm As MainForm = NewFilledForm(5, 3)
        Dim vText As String = Generate(vForm, vForm.MergeWithBreakpointsRadioButton)
        Assert.Contains("E-BREAK", vText)
        ' Here, with three files and break points, OCCURS 5 is expected, and key 5's init section
        ' keeps the L prefix it has under BreakPoints.
        Assert.Contains("OCCURS 5", vText)
        Assert.Contains("L-INIT-KEY5", vText)
    End Sub
End Class
