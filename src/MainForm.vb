''' <summary>
''' Builds a COBOL program skeleton as text from a form where the user picks one of five processing
''' modes (single-file read, control breaks on keys, matching two files, merging several files,
''' merging with control breaks), up to five key fields with their PIC clauses, and up to five file
''' names. Radio buttons, up-down controls and text box events keep the visible inputs and the
''' Generate button state in step through MakeKeysVisible and EnableGenerateButton. On Generate,
''' Initialize sets the spacing strings and the key and file counts, then the four division
''' generators run in fixed order, each appending to the shared _buffer, which is written out as
''' ASCII. The form's inputs are then saved with SaveSetting under GenCobol, and MainForm_Load reads
''' them back on the next start. Numbered controls such as Key3TextBox are found by building their
''' names, so the generators loop over key and file numbers instead of naming each control.
''' </summary>
Public Class MainForm
    ''' <summary>
    ''' Column, counted from zero, where GenerateChapter starts the second half of a two-part line,
    ''' such as a PIC clause or the word SECTION. Continuation lines are indented by the same amount
    ''' so their clauses line up under it.
    ''' </summary>
    Private Const TITLE_POSITION As Integer = 40
    ''' <summary>
    ''' Width that SELECT lines are padded to before the ASSIGN clause, and the indent of the FILE
    ''' STATUS line that follows.
    ''' </summary>
    Private Const ASSIGN_POSITION As Integer = 34
    ''' <summary>
    ''' Spaces added for each nesting level of PERFORM loops in A-MAIN and removed again when each
    ''' loop is closed.
    ''' </summary>
    Private Const INDENT_VALUE As Integer = 4
    ''' <summary>
    ''' Upper bound for the FileName1 to FileName5 controls. Loops that save or restore files use
    ''' it, so it must not exceed the number of file rows on the form, or GetTextbox returns
    ''' Nothing.
    ''' </summary>
    Private Const MAX_NUMBER_OF_FILES As Integer = 5
    ''' <summary>
    ''' Upper bound for the Key and Pic rows, used the same way as the file limit, so it must match
    ''' the five rows on the form.
    ''' </summary>
    Private Const MAX_NUMBER_OF_KEYS As Integer = 5

    ''' <summary>
    ''' Whole generated source text. GenerateIdentificationDivision resets it and every later
    ''' generator appends to it, so those calls only produce a valid program when they run in the
    ''' order the click handler uses.
    ''' </summary>
    Private _buffer As String

    ''' <summary>
    ''' COBOL comment line of dashes with the asterisk in column 7, the indicator column, so the
    ''' compiler ignores it. Set in Initialize.
    ''' </summary>
    Private _SeparationLine As String
    ''' <summary>
    ''' Seven spaces, so statements start in column 8, the first column of area A in fixed-format
    ''' COBOL.
    ''' </summary>
    Private _LeadingSpaces As String
    ''' <summary>
    ''' Six spaces. A following asterisk lands in column 7 and turns the line into a COBOL comment.
    ''' </summary>
    Private _PrefixSpaces As String

    ''' <summary>
    ''' Number of key fields. It follows the breakpoints up-down through its ValueChanged handler
    ''' and Initialize. It decides which key rows are shown and how many key fields, switches and
    ''' loops are generated.
    ''' </summary>
    Private _NumberOfKeys As Integer
    ''' <summary>
    ''' Number of input files. Initialize sets it by mode (1, 2, or the up-down value in the merge
    ''' modes). The file up-down handler and MakeKeysVisible also set it while a merge mode is
    ''' shown.
    ''' </summary>
    Private _NumberOfFiles As Integer

    'Sequential|Merge|BreakPoints|Parallelism|Merge with breakpoints
    Private Sub SequentialRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequentialRadioButton.CheckedChanged
        ' CheckedChanged also fires when this button is unchecked. MakeKeysVisible reads every
        ' radio button's current state, so it lays out the form for whichever mode is checked,
        ' whichever button raised the event.
        GenerateButton.Enabled = EnableGenerateButton()
        MakeKeysVisible()
    End Sub

    Private Sub NumberOfBreakpointsNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumberOfBreakpointsNumericUpDown.ValueChanged
        ' The count is stored in the field before the layout and enable checks because both read
        ' _NumberOfKeys and not the control. Setting the control's value in MainForm_Load also
        ' runs this handler.
        _NumberOfKeys = CType(NumberOfBreakpointsNumericUpDown.Value, Integer)
        MakeKeysVisible()
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    ''' <summary>
    ''' Shows the inputs each mode needs. Sequential hides keys and every file row but the first.
    ''' Breakpoints shows keys with one file. Parallelism shows keys and files 1 and 2. The merge
    ''' modes show keys, the file count, and files 1 to that count. The key rows are then shown up
    ''' to _NumberOfKeys.
    ''' </summary>
    Private Sub MakeKeysVisible()
        GenerateButton.Enabled = EnableGenerateButton()
        If SequentialRadioButton.Checked Then
            KeysGroupBox.Visible = False
            NumberOfFilesLabel.Visible = False
            NumberOfFilesNumericUpDown.Visible = False
            NumberOfBreakpointsLabel.Visible = False
            NumberOfBreakpointsNumericUpDown.Visible = False
            ' Hides file rows 2 to 5. Row 1 is never hidden here because every mode reads at least
            ' one file.
            MakeFilesVisible(2, MAX_NUMBER_OF_FILES, False)
        ElseIf BreakPointsRadioButton.Checked Then
            KeysGroupBox.Visible = True
            NumberOfFilesLabel.Visible = False
            NumberOfFilesNumericUpDown.Visible = False
            NumberOfBreakpointsLabel.Visible = True
            NumberOfBreakpointsNumericUpDown.Visible = True
            MakeFilesVisible(2, MAX_NUMBER_OF_FILES, False)
        ElseIf ParallelismRadioButton.Checked Then
            KeysGroupBox.Visible = True
            NumberOfFilesLabel.Visible = False
            NumberOfFilesNumericUpDown.Visible = False
            NumberOfBreakpointsLabel.Visible = True
            NumberOfBreakpointsNumericUpDown.Visible = True
            ' Parallelism always uses exactly two files, so row 2 is shown and rows 3 to 5 are
            ' hidden.
            MakeFilesVisible(2, 2, True)
            MakeFilesVisible(3, MAX_NUMBER_OF_FILES, False)
        ElseIf MergeRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then
            KeysGroupBox.Visible = True
            NumberOfBreakpointsLabel.Visible = True
            NumberOfFilesLabel.Visible = True
            NumberOfFilesNumericUpDown.Visible = True
            NumberOfBreakpointsNumericUpDown.Visible = True
            ' Initialize sets the file count to 1 or 2 outside the merge modes, so it is read again.
            _NumberOfFiles = CType(NumberOfFilesNumericUpDown.Value, Integer)
            ' Example with a count of 3: rows 2 and 3 are shown and rows 4 and 5 hidden. With a
            ' count of 5 the second call runs from 6 to 5, which does nothing.
            MakeFilesVisible(2, _NumberOfFiles, True)
            MakeFilesVisible(_NumberOfFiles + 1, MAX_NUMBER_OF_FILES, False)
        End If

        ' In sequential mode the key rows are left as they are because their whole group box is
        ' hidden.
        If SequentialRadioButton.Checked Then
        Else
            ' Row n is shown when at least n keys are set. With three keys, rows 1 to 3 show and
            ' rows 4 and 5 hide. Row 1 is always shown because a visible key group needs at least
            ' one key.
            Key5TextBox.Visible = (_NumberOfKeys >= 5)
            Key5Label.Visible = Key5TextBox.Visible
            Pic5Label.Visible = Key5TextBox.Visible
            Pic5TextBox.Visible = Key5TextBox.Visible
            Key4TextBox.Visible = (_NumberOfKeys >= 4)
            Key4Label.Visible = Key4TextBox.Visible
            Pic4Label.Visible = Key4TextBox.Visible
            Pic4TextBox.Visible = Key4TextBox.Visible
            Key3TextBox.Visible = (_NumberOfKeys >= 3)
            Key3Label.Visible = Key3TextBox.Visible
            Pic3Label.Visible = Key3TextBox.Visible
            Pic3TextBox.Visible = Key3TextBox.Visible
            Key2TextBox.Visible = (_NumberOfKeys >= 2)
            Key2Label.Visible = Key2TextBox.Visible
            Pic2Label.Visible = Key2TextBox.Visible
            Pic2TextBox.Visible = Key2TextBox.Visible
            Key1TextBox.Visible = True
            Pic1Label.Visible = True
            Pic1TextBox.Visible = True
        End If
    End Sub

    Private Sub BreakPointsRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BreakPointsRadioButton.CheckedChanged
        MakeKeysVisible()
    End Sub

    ''' <summary>
    ''' Generates the program file, saves the form's inputs for the next start, then reports
    ''' completion. The divisions are generated in COBOL order because each one appends to _buffer
    ''' after the previous one.
    ''' </summary>
    Private Sub GenerateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateButton.Click
        ' When Initialize returns False, End stops the whole application at once, with no message
        ' and nothing written.
        If Not Initialize() Then
            End
        End If
        GenerateIdentificationDivision()
        GenerateEnvironmentDivision()
        GenerateDataDivision()
        GenerateProcedureDivision()
        ' Overwrites the target file, because append is False. ASCII encoding writes any character
        ' outside ASCII as a question mark. The text box holds the full path from the Browse
        ' dialog or whatever the user typed.
        My.Computer.FileSystem.WriteAllText(ProgramNameTextBox.Text, _buffer, False, System.Text.ASCIIEncoding.ASCII)

        SaveSetting(appname:="GenCobol", section:="General", key:="ProgramName", setting:=ProgramNameTextBox.Text)
        SaveSetting(appname:="GenCobol", section:="General", key:="ProgramId", setting:=ProgramIdTextBox.Text)
        SaveSetting(appname:="GenCobol", section:="General", key:="Author", setting:=AuthorTextBox.Text)
        ' The key count is saved from the control, but the file count below is saved from the
        ' field Initialize set for the current mode.
        SaveSetting(appname:="GenCobol", section:="Keys", key:="NumberOfKeys", setting:=CType(NumberOfBreakpointsNumericUpDown.Value, String))


        Dim i, j As Integer
        ' All five key and Pic rows are saved, hidden ones included, so values typed for a larger
        ' key count survive runs that use fewer keys.
        For i = 1 To MAX_NUMBER_OF_KEYS
            SaveSetting(appname:="GenCobol", section:="Keys", key:="Key" + CType(i, String), setting:=GetTextboxContent("Key", i))
            SaveSetting(appname:="GenCobol", section:="Keys", key:="Pic" + CType(i, String), setting:=GetTextboxContent("Pic", i))
        Next i
        ' In sequential and breakpoints mode this saves 1 and in parallelism 2. MainForm_Load
        ' raises anything below 2 back to 2 when it restores the up-down.
        SaveSetting(appname:="GenCobol", section:="Files", key:="NumberOfFiles", setting:=CType(_NumberOfFiles, String))
        For j = 1 To MAX_NUMBER_OF_FILES
            SaveSetting(appname:="GenCobol", section:="Files", key:="FileName" + CType(j, String), setting:=GetTextboxContent("FileName", j))
        Next j

        MsgBox("Generation ended")
    End Sub

    'Generate identification division
    Public Sub GenerateIdentificationDivision()
        ' Starting from an empty buffer makes this the only generator that may run first. Any
        ' section generated before it would be discarded.
        _buffer = ""
        _buffer = _buffer + _SeparationLine
        ' GenerateChapter pads the name to column 41. The 7 leading spaces plus IDENTIFICATION
        ' make 21 characters, so 19 spaces follow and DIVISION ends with a period.
        _buffer = _buffer + GenerateChapter("IDENTIFICATION", "DIVISION", True)
        _buffer = _buffer + _SeparationLine

        ' The program id and author are copied into the source verbatim. EnableGenerateButton only
        ' requires that they are not empty.
        _buffer = _buffer + _LeadingSpaces + "PROGRAM-ID. " + ProgramIdTextBox.Text + "." + vbCrLf
        _buffer = _buffer + _LeadingSpaces + "AUTHOR. " + AuthorTextBox.Text + "." + vbCrLf
        ' Comment line left for the user to complete. The asterisk sits in the indicator column.
        _buffer = _buffer + _PrefixSpaces + "*Description: " + vbCrLf
    End Sub

    'Generate environment division
    Public Sub GenerateEnvironmentDivision()
        ' Appends to the identification division already in the buffer.
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + GenerateChapter("ENVIRONMENT", "DIVISION", True)
        _buffer = _buffer + _SeparationLine

        _buffer = _buffer + GenerateChapter("INPUT-OUTPUT", "SECTION", True)
        _buffer = _buffer + _SeparationLine

        _buffer = _buffer + _LeadingSpaces + "FILE-CONTROL." + vbCrLf

        'Assignment of files
        Dim vTextBox As TextBox
        Dim i As Integer
        ' One SELECT per file up to _NumberOfFiles. Rows hidden by MakeKeysVisible are skipped, so
        ' the counts set by Initialize and the visible rows must agree for every file to be
        ' declared.
        For i = 1 To _NumberOfFiles
            vTextBox = GetTextbox("FileName", i)
            If vTextBox.Visible Then
                GenerateSelectFile(vTextBox, i)
            End If
        Next i
    End Sub

    'Generate data division with file and working storage subsections
    Public Sub GenerateDataDivision()
        ' The data division declares the fields the procedure division refers to by name, so names
        ' built here (I0n, SW01, TB01, WS0n) must match the strings written in the later sections.
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + GenerateChapter("DATA", "DIVISION", True)
        _buffer = _buffer + _SeparationLine

        _buffer = _buffer + GenerateChapter("FILE", "SECTION", True)
        _buffer = _buffer + _SeparationLine

        'Files fd
        Dim vTextBox As TextBox
        Dim i As Integer
        ' FD entries use the same file numbering and visibility test as the SELECT loop, so each
        ' SELECT gets its FD.
        For i = 1 To _NumberOfFiles
            vTextBox = GetTextbox("FileName", i)
            If vTextBox.Visible Then
                GenerateFD(vTextBox, i)
            End If
        Next i

        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + GenerateChapter("WORKING-STORAGE", "SECTION", True)
        _buffer = _buffer + _SeparationLine

        ' The merge modes get constants: the file count and each file's number, which C-READ-NEXT
        ' and the table subscripts use. With three files the numbers are CO02-I01 VALUE 1 through
        ' CO02-I03 VALUE 3.
        If MergeRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then
            _buffer = _buffer + _PrefixSpaces + "*  COXX - CONSTANTS" + vbCrLf
            _buffer = _buffer + _SeparationLine
            _buffer = _buffer + _LeadingSpaces + "01  CO00." & vbCrLf
            _buffer = _buffer + GenerateChapter("    03 CO01-NUMBER-OF-FILES", "PIC S9(4) COMP VALUE " + CType(_NumberOfFiles, String), True)
            _buffer = _buffer + _LeadingSpaces + "    03 CO02-FILE-NUMBERS." + vbCrLf
            Dim vIXY As String
            For i = 1 To _NumberOfFiles
                ' File tags are I0 followed by the number. This gives I01 to I05 only because the
                ' file count never exceeds MAX_NUMBER_OF_FILES.
                vIXY = "I0" + CType(i, String)
                _buffer = _buffer + GenerateChapter("        05 CO02-" + vIXY + "-FILE-NUMBER", "PIC S9(4) COMP VALUE " + CType(i, String), True)
            Next
            _buffer = _buffer + _SeparationLine

            _buffer = _buffer + _PrefixSpaces + "*  IXXX - INDEXES" + vbCrLf
            _buffer = _buffer + _SeparationLine
            _buffer = _buffer + _LeadingSpaces + "01  IX00." & vbCrLf
            ' Index of the file whose record is handled next. D-SELECT-NEXT sets it and
            ' C-READ-NEXT reads it.
            _buffer = _buffer + GenerateChapter("    03 IX01-CURRENT-FILE", "PIC S9(4) COMP", True)
            _buffer = _buffer + _SeparationLine
        End If

        _buffer = _buffer + _PrefixSpaces + "*  SWXX - SWITCHES" + vbCrLf
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + _LeadingSpaces + "01 SW00." & vbCrLf
        Dim j As Integer
        Dim vD88Name As String
        ' Each file gets a numeric status with 88-levels: 0 is normal and 9 is end of file. The
        ' break levels below fall between these two values.
        For i = 1 To _NumberOfFiles
            vD88Name = "I0" & CType(i, String)
            _buffer = _buffer + GenerateChapter("    03 SW01-" + vD88Name + "-FILE-STATUS", "PIC S9(4) COMP VALUE 0", True)
            _buffer = _buffer + GenerateChapter("       88 SW01-" + vD88Name + "-END-OF-FILE", "VALUE 9", True)
            ' Only breakpoints mode has key breaks on file 1's status. Each key's level runs from
            ' Get88Value up to 9. With two keys, key 1 is VALUE 6 THRU 9 and key 2 is VALUE 3 THRU
            ' 9.
            If BreakPointsRadioButton.Checked Then
                For j = 1 To _NumberOfKeys
                    _buffer = _buffer + GenerateChapter("       88 SW01-" + vD88Name + "-END-OF-" + GetTextboxContent("Key", j), "VALUE " + CType(Get88Value(j), String) + " THRU 9", True)
                Next j
            End If
            _buffer = _buffer + GenerateChapter("       88 SW01-" + vD88Name + "-NORMAL-STATUS", "VALUE 0", True)
        Next i

        ' The merge modes track end of input and key breaks on a program-wide status with the same
        ' thresholds. A-MAIN loops on it instead of on a single file's switch.
        If MergeRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then
            _buffer = _buffer + GenerateChapter("    03 SW02-PROGRAM-STATUS", "PIC S9(4) COMP VALUE 0", True)
            _buffer = _buffer + GenerateChapter("       88 SW02-END-OF-FILES", "VALUE 9", True)
            For j = 1 To _NumberOfKeys
                _buffer = _buffer + GenerateChapter("       88 SW02-END-OF-" + GetTextboxContent("Key", j), "VALUE " + CType(Get88Value(j), String) + " THRU 9", True)
            Next j
            _buffer = _buffer + GenerateChapter("       88 SW02-NORMAL-STATUS", "VALUE 0", True)

            _buffer = _buffer + _SeparationLine
            _buffer = _buffer + _PrefixSpaces + "*  TBXX - TABLES" + vbCrLf
            _buffer = _buffer + _SeparationLine
            ' One table entry per file holds that file's current key. The entries after the files
            ' hold working keys. Plain merge adds one, where D-SELECT-NEXT puts the smallest key.
            ' Merge with breakpoints adds a second, so entry files+1 keeps the previous key and
            ' the last entry holds the newly selected key.
            _buffer = _buffer + _LeadingSpaces + "01 TB01-FILES." & vbCrLf
            If MergeRadioButton.Checked Then
                'Only on file if in batch merge
                _buffer = _buffer + GenerateChapter("    03 TB01-FILE", "OCCURS " & CType(_NumberOfFiles + 1, String), False)
            Else
                '2 files if combination of masters (1 and 2) on file 1
                _buffer = _buffer + GenerateChapter("    03 TB01-FILE", "OCCURS " & CType(_NumberOfFiles + 2, String), False)
            End If
            ' The table's length is the variable W-INIT computes, files+1 or files+2, which must
            ' equal the OCCURS maximum chosen above.
            _buffer = _buffer + Space(TITLE_POSITION) + "DEPENDING WS04-NUM-OF-ENTRIES" & vbCrLf
            _buffer = _buffer + Space(TITLE_POSITION) + "INDEXED BY TB01-I." & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "       05 TB01-KEY." & vbCrLf
            ' The key subfields repeat the record's key layout, so a whole TB01-KEY entry compares
            ' against another as one group in key order.
            For i = 1 To _NumberOfKeys
                Dim vKeyName, vPicName As String
                vKeyName = GetTextboxContent("Key", i)
                vPicName = GetTextboxContent("Pic", i)
                _buffer = _buffer + GenerateChapter("          07 TB01-" + vKeyName, "PIC " + vPicName, True)
            Next i
        End If

        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + _PrefixSpaces + "*  WSXX - General Purpose" + vbCrLf
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + _LeadingSpaces + "01  WS00." & vbCrLf

        _buffer = _buffer + _LeadingSpaces + "    03 WS01-FILE-STATUSES." + vbCrLf
        ' Two-character file status fields named in each SELECT's FILE STATUS clause.
        ' GenerateOpenFiles tests their 88-level after OPEN.
        For i = 1 To _NumberOfFiles
            vD88Name = "I0" + CType(i, String)
            _buffer = _buffer + GenerateChapter("       05 WS01-" + vD88Name + "-FILE-STATUS", "PIC XX VALUE '00'", True)
            _buffer = _buffer + GenerateChapter("          88 WS01-" + vD88Name + "-NORMAL-STATUS", "VALUE '00'", True)
        Next i

        ' Previous-key fields are declared only in the two breakpoint modes, with the same PIC as
        ' each key.
        If BreakPointsRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then
            _buffer = _buffer + _LeadingSpaces + "    03 WS02-PREVIOUS." + vbCrLf
            For i = 1 To _NumberOfKeys
                _buffer = _buffer + GenerateChapter("       05 WS02-PREVIOUS-" + GetTextboxContent("Key", i), "PIC " + GetTextboxContent("Pic", i), True)
            Next i
        End If

        ' Exception record that X-ERROR displays as one group. The fillers supply the labels
        ' between the error number, message and file name.
        _buffer = _buffer + _LeadingSpaces + "    03 WS03-EXCEPTIONS." & vbCrLf
        _buffer = _buffer + GenerateChapter("       05 FILLER", "PIC X(30) VALUE ' Error No: '", True)
        ' The three 88 values are the cases the X-ERROR EVALUATE handles. Any other number falls
        ' to WHEN OTHER.
        _buffer = _buffer + GenerateChapter("       05 WS03-EXCEPTION-NUMBER", "PIC S99", True)
        _buffer = _buffer + GenerateChapter("          88 WS03-INVALID-OPEN-INPUT-FILE", "VALUE 1", True)
        _buffer = _buffer + GenerateChapter("          88 WS03-EMPTY-INPUT-FILE", "VALUE 2", True)
        _buffer = _buffer + GenerateChapter("          88 WS03-INVALID-FILE-NUMBER", "VALUE 3", True)
        ' No period is written here, so the VALUE clause on the next line, at column 41, completes
        ' the same entry.
        _buffer = _buffer + GenerateChapter("       05 FILLER", "PIC X(30)", False)
        _buffer = _buffer + Space(TITLE_POSITION) + "VALUE ' Description: '." + vbCrLf
        _buffer = _buffer + GenerateChapter("       05 WS03-EXCEPTION-MESSAGE", "PIC X(30)", True)
        _buffer = _buffer + GenerateChapter("       05 FILLER", "PIC X(30) VALUE ' File name: '", True)
        _buffer = _buffer + GenerateChapter("       05 WS03-FILE-NAME", "PIC X(30) VALUE SPACE", True)
        ' Current table length, needed only by the merge modes for OCCURS DEPENDING and the table
        ' subscripts.
        If MergeRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then
            _buffer = _buffer + GenerateChapter("    03 WS04-NUM-OF-ENTRIES", "PIC S9(4) COMP", True)
        End If
    End Sub

    ''' <summary>
    ''' Writes sections whose first letters run in order: A-MAIN, B-HANDLE, the C read sections, one
    ''' D section (D-BREAK, D-PARALLELISM or D-SELECT-NEXT, each tied to its own modes, so the name
    ''' D never repeats), E-BREAK, the paired INIT and FINISH sections, then W-INIT, X-ERROR and
    ''' Z-FINISH.
    ''' </summary>
    Public Sub GenerateProcedureDivision()
        _buffer = _buffer + _SeparationLine
        ' No separation line follows, because GenerateMainSection starts with one.
        _buffer = _buffer + GenerateChapter("PROCEDURE", "DIVISION", True)

        GenerateMainSection()
        GenerateHandleSection()
        GenerateReadSections()
        If BreakPointsRadioButton.Checked Then
            GenerateBreakSection("D")
        End If
        GenerateParallelismSection()
        If MergeRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then

            _buffer = _buffer + _SeparationLine
            ' Selects the file with the smallest current key. Entry 1 is copied to the last entry,
            ' then files 2 to n replace it when strictly smaller. With keys 5, 3 and HIGH-VALUE,
            ' the last entry becomes 3 and the current file 2. Ties keep the lower file number.
            _buffer = _buffer + GenerateChapter("D-SELECT-NEXT", "SECTION", True)
            _buffer = _buffer + _SeparationLine
            _buffer = _buffer + _LeadingSpaces + "D00." & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    MOVE TB01-KEY(1) TO TB01-KEY(WS04-NUM-OF-ENTRIES)" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    MOVE 1 TO IX01-CURRENT-FILE" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    PERFORM VARYING TB01-I" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "            FROM 2" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "            BY 1" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "            UNTIL TB01-I > CO01-NUMBER-OF-FILES" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "        IF  TB01-KEY(TB01-I) < TB01-KEY(WS04-NUM-OF-ENTRIES)" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "            MOVE TB01-KEY(TB01-I) TO " & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "                           TB01-KEY(WS04-NUM-OF-ENTRIES)" & vbCrLf
            ' SET turns the table index into its occurrence number, so IX01 holds a plain file
            ' number that C-READ-NEXT can compare with the CO02 constants.
            _buffer = _buffer + _LeadingSpaces + "            SET IX01-CURRENT-FILE TO TB01-I" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "        END-IF" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    END-PERFORM" & vbCrLf
            ' A smallest key of HIGH-VALUE means every file has reached its end, since each read
            ' section stores HIGH-VALUE at end of file. That ends the A-MAIN loop.
            _buffer = _buffer + _LeadingSpaces + "    IF TB01-KEY(WS04-NUM-OF-ENTRIES) = HIGH-VALUE" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "       SET SW02-END-OF-FILES TO TRUE" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    END-IF." & vbCrLf

            _buffer = _buffer + _LeadingSpaces + "D-EXIT." & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf
        End If

        ' E-BREAK compares the key D-SELECT-NEXT just selected with the previous one, so it exists
        ' only when the table has the extra previous-key entry.
        If MergeWithBreakpointsRadioButton.Checked Then
            GenerateBreakSection("E")
        End If

        GenerateInitSections()

        'Generate w-init
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + GenerateChapter("W-INIT", "SECTION", True)
        _buffer = _buffer + _SeparationLine

        _buffer = _buffer + _LeadingSpaces + "W00." & vbCrLf
        ' W-INIT opens every file and does the first read. A-MAIN performs it before its loop
        ' tests any end-of-file switch.
        GenerateOpenFiles()
        _buffer = _buffer + _LeadingSpaces + "W-EXIT." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf

        'Generate x-error
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + GenerateChapter("X-ERROR", "SECTION", True)
        _buffer = _buffer + _SeparationLine

        _buffer = _buffer + _LeadingSpaces + "X00." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    EVALUATE TRUE" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "        WHEN WS03-INVALID-OPEN-INPUT-FILE " & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "              MOVE 'Invalid Open Input' TO " & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "                         WS03-EXCEPTION-MESSAGE" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "        WHEN WS03-EMPTY-INPUT-FILE" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "              MOVE 'Empty Input File' TO " & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "                         WS03-EXCEPTION-MESSAGE" & vbCrLf
        ' Only the single-input modes check for an empty file, and only on file 1, so file 1's
        ' name is written here as a literal.
        _buffer = _buffer + _LeadingSpaces + "              MOVE '" + FileName1TextBox.Text + "' TO" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "                         WS03-FILE-NAME" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "        WHEN WS03-INVALID-FILE-NUMBER" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "              MOVE 'Invalid file number' TO " & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "                         WS03-EXCEPTION-MESSAGE" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "        WHEN OTHER" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "              MOVE 'Invalid exception number' TO" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "                         WS03-EXCEPTION-MESSAGE" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    END-EVALUATE" & vbCrLf
        ' The whole WS03 group is displayed, so the labels in its fillers appear between the
        ' number, message and file name.
        _buffer = _buffer + _LeadingSpaces + "    DISPLAY WS03-EXCEPTIONS." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "X-EXIT." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf

        'Generate z-finish
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + GenerateChapter("Z-FINISH", "SECTION", True)
        _buffer = _buffer + _SeparationLine

        Dim vIXY As String
        Dim vFileDescription As String
        Dim i As Integer
        _buffer = _buffer + _LeadingSpaces + "Z00." & vbCrLf
        ' Every file is closed. Only the last CLOSE ends with a period, which closes the sentence.
        ' With three files, the first two lines have no period.
        For i = 1 To _NumberOfFiles
            vIXY = "I0" + CType(i, String)
            vFileDescription = GetTextboxContent("FileName", i)
            If i = _NumberOfFiles Then
                _buffer = _buffer + _LeadingSpaces + "    CLOSE " + vIXY + "-" + vFileDescription + "." & vbCrLf
            Else
                _buffer = _buffer + _LeadingSpaces + "    CLOSE " + vIXY + "-" + vFileDescription & vbCrLf
            End If
        Next i
        _buffer = _buffer + _LeadingSpaces + "Z-EXIT." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf
    End Sub

    ''' <summary>
    ''' Builds A-MAIN as nested PERFORM loops. An outer loop runs until end of input. In breakpoint
    ''' modes each key adds an INIT call and an inner loop, innermost key last. The innermost body
    ''' handles, reads and tests breaks, and the loops close in reverse with each key's FINISH call.
    ''' vPrefix grows by INDENT_VALUE per level and shrinks by the same amount when closing, so each
    ''' END-PERFORM lines up with its PERFORM.
    ''' </summary>
    Public Sub GenerateMainSection()
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + GenerateChapter("A-MAIN", "SECTION", True)
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + _LeadingSpaces + "A00." & vbCrLf
        Dim vPrefix As String
        Dim i As Integer
        Dim vVariableName As String
        ' Base indent is 11 spaces. Adding one level per key and one for the body, then removing
        ' one per key and one more at the end, brings it back to 11 for the outer END-PERFORM.
        vPrefix = _LeadingSpaces + Space(INDENT_VALUE)
        _buffer = _buffer + vPrefix + "PERFORM W-INIT" + vbCrLf
        ' The single-input modes stop when file 1 ends. The merge modes stop when D-SELECT-NEXT
        ' finds every file at its end.
        If SequentialRadioButton.Checked Or BreakPointsRadioButton.Checked Or ParallelismRadioButton.Checked Then
            'Perform until end of file
            _buffer = _buffer + vPrefix + "PERFORM UNTIL SW01-I01-END-OF-FILE" + vbCrLf
        Else
            'Perform until end of merge
            _buffer = _buffer + vPrefix + "PERFORM UNTIL SW02-END-OF-FILES" + vbCrLf
        End If
        If BreakPointsRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then
            ' Example with two keys in breakpoints mode: PERFORM U-INIT-K1, PERFORM UNTIL
            ' SW01-I01-END-OF-K1, PERFORM S-INIT-K2, PERFORM UNTIL SW01-I01-END-OF-K2, each nested
            ' one level deeper. K1 and K2 stand for the key names typed in.
            For i = 1 To _NumberOfKeys
                vVariableName = GetTextboxContent("Key", i)
                vPrefix = vPrefix + Space(INDENT_VALUE)
                _buffer = _buffer + vPrefix + "PERFORM " + GetInitPrefix(i) + "-INIT-" + vVariableName + vbCrLf
                If BreakPointsRadioButton.Checked Then
                    _buffer = _buffer + vPrefix + "PERFORM UNTIL SW01-I01-END-OF-" + vVariableName + vbCrLf
                Else
                    _buffer = _buffer + vPrefix + "PERFORM UNTIL SW02-END-OF-" + vVariableName + vbCrLf
                End If
            Next i
        End If
        ' D-PARALLELISM moves file 2 forward to file 1's key before B-HANDLE compares the two
        ' records, and file 1 is read after handling.
        If ParallelismRadioButton.Checked Then
            vPrefix = vPrefix + Space(INDENT_VALUE)
            _buffer = _buffer + vPrefix + "PERFORM D-PARALLELISM" + vbCrLf
            _buffer = _buffer + vPrefix + "PERFORM B-HANDLE" + vbCrLf
            ' The section name is built from the first file's text, the same way
            ' GenerateReadSections names it, so the two must stay in step.
            _buffer = _buffer + vPrefix + "PERFORM C-READ-" + FileName1TextBox.Text + vbCrLf
        Else
            vPrefix = vPrefix + Space(INDENT_VALUE)
            _buffer = _buffer + vPrefix + "PERFORM B-HANDLE" + vbCrLf
            If SequentialRadioButton.Checked Or BreakPointsRadioButton.Checked Then
                _buffer = _buffer + vPrefix + "PERFORM C-READ-" + FileName1TextBox.Text + vbCrLf
            ElseIf MergeRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then
                ' In merge modes the handled record's file is read again, then the next smallest
                ' key is selected. The first read of every file and the first selection happen in
                ' W-INIT.
                _buffer = _buffer + vPrefix + "PERFORM C-READ-NEXT" + vbCrLf
                _buffer = _buffer + vPrefix + "PERFORM D-SELECT-NEXT" + vbCrLf
            End If
        End If

        If MergeWithBreakpointsRadioButton.Checked Then
            _buffer = _buffer + vPrefix + "PERFORM E-BREAK" + vbCrLf
        End If

        If BreakPointsRadioButton.Checked Then
            _buffer = _buffer + vPrefix + "PERFORM D-BREAK" + vbCrLf
        End If

        If BreakPointsRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then
            ' Loops close from the innermost key outward. After each END-PERFORM the key's FINISH
            ' section runs, so T-FINISH-K2 runs before V-FINISH-K1 closes the K1 loop.
            For i = _NumberOfKeys To 1 Step -1
                vVariableName = GetTextboxContent("Key", i)
                vPrefix = vPrefix.Substring(0, vPrefix.Length - INDENT_VALUE)
                _buffer = _buffer + vPrefix + "END-PERFORM" + vbCrLf
                _buffer = _buffer + vPrefix + "PERFORM " + GetFinishPrefix(i) + "-FINISH-" + vVariableName + vbCrLf
            Next i
        End If
        ' Removes the level added for the loop body, which leaves the outer END-PERFORM at the
        ' base indent.
        vPrefix = vPrefix.Substring(0, vPrefix.Length - INDENT_VALUE)
        _buffer = _buffer + vPrefix + "END-PERFORM" + vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    PERFORM Z-FINISH" + vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    GOBACK." + vbCrLf
        _buffer = _buffer + _LeadingSpaces + "A-EXIT." + vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    EXIT." + vbCrLf
    End Sub

    ''' <summary>
    ''' B-HANDLE is an empty hook for the user's processing. In parallelism it first skips records
    ''' whose keys differ, so only matching pairs reach the hook.
    ''' </summary>
    Public Sub GenerateHandleSection()
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + GenerateChapter("B-HANDLE", "SECTION", True)
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + _LeadingSpaces + "B00." & vbCrLf

        If ParallelismRadioButton.Checked Then
            ' I01-KEYS and I02-KEYS are the key groups GenerateFD writes for each file whenever
            ' keys are shown.
            _buffer = _buffer + _LeadingSpaces + "    IF I01-KEYS NOT = I02-KEYS" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "        GO TO B-EXIT" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    END-IF." & vbCrLf
            _buffer = _buffer + _PrefixSpaces + "*     Add here your functionality **" & vbCrLf
        End If
        _buffer = _buffer + _LeadingSpaces + "B-EXIT." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf
    End Sub

    Public Sub GenerateReadSections()
        _buffer = _buffer + _SeparationLine
        ' The single-input modes get one read section named after file 1. The merge modes get
        ' C-READ-NEXT plus one read section per file.
        If SequentialRadioButton.Checked Or BreakPointsRadioButton.Checked Or ParallelismRadioButton.Checked Then
            _buffer = _buffer + GenerateChapter("C-READ-" + FileName1TextBox.Text, "SECTION", True)
        Else
            _buffer = _buffer + GenerateChapter("C-READ-NEXT", "SECTION", True)
        End If
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + _LeadingSpaces + "C00." & vbCrLf


        Dim vIXY, vCXY As String
        Dim i As Integer
        If SequentialRadioButton.Checked Or BreakPointsRadioButton.Checked Or ParallelismRadioButton.Checked Then
            ' Sets file 1's end-of-file switch, value 9. That also satisfies every key break
            ' level, since none goes above 8, so all nested loops in A-MAIN end.
            _buffer = _buffer + _LeadingSpaces + "    READ I01-" + FileName1TextBox.Text & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "         AT END" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "             SET SW01-I01-END-OF-FILE TO TRUE" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    END-READ." & vbCrLf
        Else
            _buffer = _buffer + _LeadingSpaces + "    EVALUATE TRUE" & vbCrLf
            For i = 1 To _NumberOfFiles
                vIXY = "I0" & CType(i, String)
                ' Builds the per-file section letter: file 1 gives CA, file 2 gives CB, file 3
                ' gives CC.
                vCXY = "C" & Chr(Asc("A") + i - 1)
                _buffer = _buffer + _LeadingSpaces + "        WHEN IX01-CURRENT-FILE = CO02-" + vIXY + "-FILE-NUMBER" + vbCrLf
                _buffer = _buffer + _LeadingSpaces + "             PERFORM " + vCXY + "-READ-" + vIXY & vbCrLf
            Next i
            ' A current file number outside 1 to n reports an invalid file number through X-ERROR.
            _buffer = _buffer + _LeadingSpaces + "        WHEN OTHER" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "            SET WS03-INVALID-FILE-NUMBER TO TRUE" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "            PERFORM X-ERROR" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    END-EVALUATE." & vbCrLf

        End If
        _buffer = _buffer + _LeadingSpaces + "C-EXIT." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf

        If MergeRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then
            Dim vFileDescription As String
            For i = 1 To _NumberOfFiles
                vIXY = "I0" & CType(i, String)
                vCXY = "C" & Chr(Asc("A") + i - 1)
                vFileDescription = GetTextboxContent("FileName", i)

                _buffer = _buffer + _SeparationLine
                _buffer = _buffer + GenerateChapter(vCXY + "-READ-" + vIXY, "SECTION", True)
                _buffer = _buffer + _SeparationLine
                _buffer = _buffer + _LeadingSpaces + vCXY + "00." & vbCrLf
                _buffer = _buffer + _LeadingSpaces + "    READ " + vIXY + "-" + vFileDescription & vbCrLf
                _buffer = _buffer + _LeadingSpaces + "         AT END" & vbCrLf
                ' At end of file the file's table entry gets HIGH-VALUE so D-SELECT-NEXT never
                ' picks it again while another file still has records. The GO TO skips copying a
                ' key from a record that was not read.
                _buffer = _buffer + _LeadingSpaces + "            MOVE HIGH-VALUE TO TB01-KEY(CO02-" & vIXY & "-FILE-NUMBER)" & vbCrLf
                _buffer = _buffer + _LeadingSpaces + "            GO TO " + vCXY + "-EXIT" & vbCrLf

                _buffer = _buffer + _LeadingSpaces + "    END-READ " & vbCrLf
                ' Copies the record's key group into the file's own table entry, which the CO02
                ' constant for that file selects.
                _buffer = _buffer + _LeadingSpaces + "    MOVE " + vIXY + "-KEYS TO TB01-KEY(CO02-" & vIXY & "-FILE-NUMBER)." & vbCrLf

                _buffer = _buffer + _LeadingSpaces + vCXY + "-EXIT." & vbCrLf
                _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Writes a break section named by vPrefix: D in breakpoints mode, E in merge with breakpoints.
    ''' The fixed exit names in the end-of-input test are chosen by mode, so they match the prefix
    ''' each mode passes.
    ''' </summary>
    Public Sub GenerateBreakSection(ByVal vPrefix As String)
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + GenerateChapter(vPrefix + "-BREAK", "SECTION", True)
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + _LeadingSpaces + vPrefix + "00." & vbCrLf
        If MergeWithBreakpointsRadioButton.Checked Then
            _buffer = _buffer + _LeadingSpaces + "    IF SW02-END-OF-FILES" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "       GO TO E-EXIT" & vbCrLf
        Else
            _buffer = _buffer + _LeadingSpaces + "    IF SW01-I01-END-OF-FILE" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "       GO TO D-EXIT" & vbCrLf
        End If
        _buffer = _buffer + _LeadingSpaces + "    END-IF" & vbCrLf
        Dim vVariableName As String
        Dim i As Integer
        ' Keys are tested from first to last, and the first key that differs sets its END-OF
        ' switch and exits. A change in key 1 therefore sets the higher key 1 value, which also
        ' satisfies every later key's level and ends all the inner loops.
        For i = 1 To _NumberOfKeys
            vVariableName = GetTextboxContent("Key", i)

            If BreakPointsRadioButton.Checked Then
                _buffer = _buffer + _LeadingSpaces + "    IF I01-" + vVariableName + " NOT = WS02-PREVIOUS-" + vVariableName + vbCrLf
                _buffer = _buffer + _LeadingSpaces + "       SET SW01-I01-END-OF-" + vVariableName + " TO TRUE" + vbCrLf
            Else
                ' Compares the newly selected key in the last table entry with the previous key
                ' that the INIT section copied into the entry before it.
                _buffer = _buffer + _LeadingSpaces + "    IF TB01-" + vVariableName + "(WS04-NUM-OF-ENTRIES) NOT = " & vbCrLf
                _buffer = _buffer + _LeadingSpaces + "               TB01-" + vVariableName + "(WS04-NUM-OF-ENTRIES  - 1) " & vbCrLf
                _buffer = _buffer + _LeadingSpaces + "       SET SW02-END-OF-" + vVariableName + " TO TRUE" + vbCrLf
            End If
            _buffer = _buffer + _LeadingSpaces + "       GO TO " + vPrefix + "-EXIT" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    END-IF." & vbCrLf

        Next i
        _buffer = _buffer + _LeadingSpaces + vPrefix + "-EXIT." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf
    End Sub

    ''' <summary>
    ''' D-PARALLELISM reads file 2 until its keys are no lower than file 1's. At the end of file 2
    ''' HIGH-VALUE stops the loop, and B-HANDLE's key comparison then skips the remaining records of
    ''' file 1.
    ''' </summary>
    Public Sub GenerateParallelismSection()
        If Not ParallelismRadioButton.Checked Then
            Return
        End If

        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + GenerateChapter("D-PARALLELISM", "SECTION", True)
        _buffer = _buffer + _SeparationLine
        _buffer = _buffer + _LeadingSpaces + "D00." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    PERFORM UNTIL I02-KEYS >= I01-KEYS " & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "        READ I02-" + FileName2TextBox.Text & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "             AT END" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "                 MOVE HIGH-VALUE TO I02-KEYS" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "        END-READ" & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    END-PERFORM." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "D-EXIT." & vbCrLf
        _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf
    End Sub

    Public Sub GenerateInitSections()
        ' U-INIT-KK
        ' V-FINISH-KK

        If Not BreakPointsRadioButton.Checked And Not MergeWithBreakpointsRadioButton.Checked Then
            ' Only the breakpoint modes have per-key INIT and FINISH sections, matching the calls
            ' GenerateMainSection writes.
            Return
        End If

        Dim i As Integer
        Dim vInitPrefix As String
        Dim vFinishPrefix As String
        Dim vVariableName As String

        ' Sections are written from the last key to the first. The letters fall with the key
        ' number (key 1 gives U and V, key 2 gives S and T), so the written order stays
        ' alphabetical, for example S, T, U, V for two keys.
        For i = _NumberOfKeys To 1 Step -1
            _buffer = _buffer + _SeparationLine
            vInitPrefix = GetInitPrefix(i)
            vVariableName = GetTextboxContent("Key", i)
            _buffer = _buffer + GenerateChapter(vInitPrefix + "-INIT-" + vVariableName, "SECTION", True)
            _buffer = _buffer + _SeparationLine
            _buffer = _buffer + _LeadingSpaces + vInitPrefix + "00." & vbCrLf
            If BreakPointsRadioButton.Checked Then
                ' Each INIT saves the current key value as the previous one and resets the status
                ' to normal, so the key's inner loop can run again after a break.
                _buffer = _buffer + _LeadingSpaces + "    MOVE I01-" + vVariableName + " TO WS02-PREVIOUS-" + vVariableName & vbCrLf
                _buffer = _buffer + _LeadingSpaces + "    SET SW01-I01-NORMAL-STATUS TO TRUE." & vbCrLf
            Else
                'Merge with breakpoints
                _buffer = _buffer + _LeadingSpaces + "    MOVE TB01-" + vVariableName + "(WS04-NUM-OF-ENTRIES) TO" & vbCrLf
                _buffer = _buffer + _LeadingSpaces + "              TB01-" + vVariableName + "(WS04-NUM-OF-ENTRIES - 1) " & vbCrLf
                _buffer = _buffer + _LeadingSpaces + "    SET SW02-NORMAL-STATUS TO TRUE." & vbCrLf
            End If
            _buffer = _buffer + _LeadingSpaces + vInitPrefix + "-EXIT." & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf

            _buffer = _buffer + _SeparationLine
            vFinishPrefix = GetFinishPrefix(i)
            _buffer = _buffer + GenerateChapter(vFinishPrefix + "-FINISH-" + vVariableName, "SECTION", True)
            _buffer = _buffer + _SeparationLine
            ' FINISH sections have no statements, only the paragraph and exit, as a place for the
            ' user's totals after each key break.
            _buffer = _buffer + _LeadingSpaces + vFinishPrefix + "00." & vbCrLf
            _buffer = _buffer + _LeadingSpaces + vFinishPrefix + "-EXIT." & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    EXIT." & vbCrLf
        Next i
    End Sub

    ''' <summary>
    ''' Writes the body of W-INIT. Each file is opened and its status is checked, then the first
    ''' records are read: file 1 alone in single-input modes, every file followed by a selection in
    ''' merge modes.
    ''' </summary>
    Public Sub GenerateOpenFiles()
        Dim vIXY, vFileDescription As String
        Dim i As Integer
        For i = 1 To _NumberOfFiles
            vIXY = "I0" + CType(i, String)
            vFileDescription = GetTextboxContent("FileName", i)
            _buffer = _buffer + _LeadingSpaces + "    OPEN INPUT " + vIXY + "-" + vFileDescription & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    IF NOT WS01-" + vIXY + "-NORMAL-STATUS" & vbCrLf
            ' The file's text is quoted as a literal so X-ERROR can show which OPEN failed.
            _buffer = _buffer + _LeadingSpaces + "       MOVE '" + vFileDescription + "' TO WS03-FILE-NAME" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "       SET WS03-INVALID-OPEN-INPUT-FILE TO TRUE" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "       PERFORM X-ERROR" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    END-IF" & vbCrLf

        Next i
        If SequentialRadioButton.Checked Or BreakPointsRadioButton.Checked Or ParallelismRadioButton.Checked Then

            ' The period after the PERFORM ends the sentence before the empty-file IF. Reaching
            ' end of file on this first read reports an empty input file.
            _buffer = _buffer + _LeadingSpaces + "    PERFORM C-READ-" + FileName1TextBox.Text + "." + vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    IF SW01-I01-END-OF-FILE" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "       SET WS03-EMPTY-INPUT-FILE TO TRUE" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "       PERFORM X-ERROR" & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    END-IF." & vbCrLf
        Else
            If MergeRadioButton.Checked Then
                ' Sets the table's current length to files+1 or files+2, matching the OCCURS
                ' maximum chosen in the data division for the same mode.
                _buffer = _buffer + _LeadingSpaces + "    COMPUTE WS04-NUM-OF-ENTRIES = CO01-NUMBER-OF-FILES + 1 " & vbCrLf
            Else
                _buffer = _buffer + _LeadingSpaces + "    COMPUTE WS04-NUM-OF-ENTRIES = CO01-NUMBER-OF-FILES + 2 " & vbCrLf
            End If
            ' Fills every file's table entry by reading each file once through the C-READ-NEXT
            ' dispatch, then picks the smallest key so A-MAIN starts with a selected record.
            _buffer = _buffer + _LeadingSpaces + "    PERFORM C-READ-NEXT VARYING IX01-CURRENT-FILE " & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "                   FROM 1" + vbCrLf
            _buffer = _buffer + _LeadingSpaces + "                   BY 1 " & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "                   UNTIL IX01-CURRENT-FILE > " & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "                                CO01-NUMBER-OF-FILES " & vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    PERFORM D-SELECT-NEXT." & vbCrLf
        End If

    End Sub

    ''' <summary>
    ''' Prepares one generation run: spacing strings, key count, file count by mode, and an empty
    ''' buffer. It returns the result of telleto06, and the click handler ends the application when
    ''' that is False.
    ''' </summary>
    Public Function Initialize() As Boolean
        _PrefixSpaces = Space(6)
        _LeadingSpaces = _PrefixSpaces + Space(1)
        ' The dashed line starts with six spaces, so its asterisk falls in column 7 and makes it a
        ' comment.
        _SeparationLine = _PrefixSpaces + "*---------------------------------------------------------------" + vbCrLf
        'Keys
        _NumberOfKeys = CType(NumberOfBreakpointsNumericUpDown.Value, Integer)

        'Files
        If SequentialRadioButton.Checked Or BreakPointsRadioButton.Checked Then
            _NumberOfFiles = 1
        ElseIf ParallelismRadioButton.Checked Then
            _NumberOfFiles = 2
        ElseIf MergeRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked Then
            _NumberOfFiles = CType(NumberOfFilesNumericUpDown.Value, Integer)
        End If
        _buffer = ""
        ' Nothing is generated or written when this check returns False.
        If Not telleto06() Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns one line with vName from column 8 and vType from column 41, ending with a period
    ''' unless vWithPoint is False. Lines longer than 38 characters before padding put vType on a
    ''' new line at column 41 instead.
    ''' </summary>
    Public Function GenerateChapter(ByVal vName As String, ByVal vType As String, Optional ByVal vWithPoint As Boolean = True) As String
        Dim vLine As String
        vLine = _LeadingSpaces + vName
        ' The padding fills up to TITLE_POSITION. Because the length must be under 39, at least
        ' two spaces always separate the name from vType. Example: 07 TB01-CUSTOMER-NUMBER with
        ' its indent comes to 40 characters, so its PIC clause wraps to the next line.
        If Len(vLine) < TITLE_POSITION - 1 Then
            vLine = vLine + Space(TITLE_POSITION - Len(vName + _LeadingSpaces)) + vType
        Else
            vLine = vLine + vbCrLf + Space(TITLE_POSITION) + vType
        End If

        ' Callers pass False when more clauses follow on the next lines, such as OCCURS with
        ' DEPENDING and INDEXED, or an FD with RECORDING MODE.
        If vWithPoint Then
            vLine = vLine + "."
        End If
        vLine = vLine + vbCrLf
        Return vLine
    End Function

    Public Function GetProgramName()
        Return "Test1"

    End Function

    ''' <summary>
    ''' Lets the user pick the target file. Cancelling leaves FileName empty, which clears the text
    ''' box, saves an empty setting and disables Generate.
    ''' </summary>
    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Dim myDialog As New OpenFileDialog

        ' Filter pairs are a description and a pattern separated by a bar, so the dialog offers
        ' CBL and COB extensions.
        myDialog.Filter = "CBL Files (*.CBL)|*.CBL|COB Files (*.COB)|*.COB"
        myDialog.ShowDialog()

        ProgramNameTextBox.Text = myDialog.FileName
        SaveSetting(appname:="GenCobol", section:="General", key:="ProgramName", setting:=myDialog.FileName)
        ' Re-runs the layout because setting the text also re-evaluates the button.
        MakeKeysVisible()
        GenerateButton.Enabled = myDialog.FileName <> ""

    End Sub

    Private Sub GenerateSelectFile(ByVal vTextbox As TextBox, ByVal vNumber As Integer)
        'Generate select
        '  File control.
        '      Select I01-TRANSACTION-FILE   Assign To "INPUT13.DAT"
        Dim vFieldName As String
        vFieldName = "I0" + CType(vNumber, String)
        Dim vName As String
        vName = vTextbox.Text
        Dim vAssignLine As String
        vAssignLine = _LeadingSpaces + "    SELECT " + vFieldName + "-" + vName
        ' The ASSIGN clause lines up at column 35 while the SELECT text stays within 33
        ' characters. The prefix takes 7 + 11 + 4 = 22, which leaves 11 characters for the file
        ' name. A longer name puts the ASSIGN clause on the next line, at the same column.
        If Len(vAssignLine) >= ASSIGN_POSITION Then
            _buffer = _buffer + vAssignLine + vbCrLf
            vAssignLine = ""
        End If
        _buffer = _buffer + vAssignLine + Space(ASSIGN_POSITION - Len(vAssignLine)) + "ASSIGN TO """ + vName + """" + vbCrLf
        'FILE STATUS WS01-IXX-FILE-STATUS.
        _buffer = _buffer + Space(ASSIGN_POSITION) + "FILE STATUS WS01-" + vFieldName + "-FILE-STATUS." + vbCrLf
    End Sub

    ''' <summary>
    ''' Writes the FD and record layout for one file. When keys are shown, the record starts with a
    ''' KEYS group holding each key field, which the read and handle sections compare, followed by a
    ''' 100-character filler. Otherwise it is a single 100-character record.
    ''' </summary>
    Private Sub GenerateFD(ByVal vTextbox As TextBox, ByVal vNumber As Integer)
        Dim vFieldName, vName, vPicName As String
        '   FD  I01-TRANSACTION-FILE
        '       LABEL RECORD STANDARD
        '        RECORDING MODE IS F.
        '   01  I01-FI-FD


        vFieldName = "I0" + CType(vNumber, String)
        vName = Trim(vTextbox.Text)
        ' Leading and trailing spaces are trimmed from the file text before it becomes part of the
        ' FD name.
        _buffer = _buffer + GenerateChapter("FD  " + vFieldName + "-" + vName, "LABEL RECORD STANDARD", False)
        _buffer = _buffer + Space(TITLE_POSITION) + "RECORDING MODE IS F." & vbCrLf

        ' The key group box is hidden only in sequential mode, so every other mode gets key fields
        ' in each file's record.
        If KeysGroupBox.Visible Then
            'Generate keys layout
            _buffer = _buffer + _LeadingSpaces + "01  " + vFieldName + "-R-FD." + vbCrLf
            _buffer = _buffer + _LeadingSpaces + "    03 " + vFieldName + "-KEYS." & vbCrLf
            Dim j As Integer
            For j = 1 To _NumberOfKeys
                vName = GetTextboxContent("Key", j)
                vPicName = GetTextboxContent("Pic", j)
                _buffer = _buffer + GenerateChapter("       05 " + vFieldName + "-" + vName, "PIC " + vPicName, True)
            Next j
            _buffer = _buffer + GenerateChapter("    03 FILLER", "PIC X(100)", True)
        Else
            'Fd default
            _buffer = _buffer + GenerateChapter("01  " + vFieldName + "-R-FD", "PIC X(100)", True)
            '    01  I02-RECORD           PIC X(100).
        End If
    End Sub

    ''' <summary>
    ''' Finds a numbered text box by building its name, for example Key and 3 give Key3TextBox. It
    ''' searches the form's controls and one level of children, such as group boxes. A name that is
    ''' not found returns Nothing, and a match that is not a TextBox makes DirectCast throw.
    ''' </summary>
    Public Function GetTextbox(ByVal vType As String, ByVal vNumber As Integer) As TextBox
        Dim vName As String
        Dim vTextbox As TextBox = Nothing

        vName = vType + Trim(CType(vNumber, String)) + "TextBox"

        For Each vControl As Control In Me.Controls
            If vControl.Name = vName Then
                Return DirectCast(vControl, TextBox)
            Else
                For Each vSubControl As Control In vControl.Controls
                    If vSubControl.Name = vName Then
                        Return DirectCast(vSubControl, TextBox)
                    End If
                Next
            End If
        Next
        Return vTextbox
    End Function

    ''' <summary>
    ''' Same lookup as GetTextbox for labels, for example FileName4 and 4 give FileName4Label.
    ''' MakeFilesVisible relies on it for file rows 2 to 5.
    ''' </summary>
    Public Function GetLabel(ByVal vType As String, ByVal vNumber As Integer) As Label
        Dim vName As String
        Dim vLabel As Label = Nothing

        vName = vType + Trim(CType(vNumber, String)) + "Label"

        For Each vControl As Control In Me.Controls
            If vControl.Name = vName Then
                Return DirectCast(vControl, Label)
            Else
                For Each vSubControl As Control In vControl.Controls
                    If vSubControl.Name = vName Then
                        Return DirectCast(vSubControl, Label)
                    End If
                Next
            End If
        Next
        Return vLabel
    End Function

    ''' <summary>
    ''' Reads the text of a numbered box. The lookup result is used without a Nothing check, so
    ''' callers must pass a type and number whose control exists.
    ''' </summary>
    Public Function GetTextboxContent(ByVal vType As String, ByVal vNumber As Integer) As String
        Dim vTextbox As TextBox
        vTextbox = GetTextbox(vType, vNumber)
        Return vTextbox.Text
    End Function

    Private Sub ProgramNameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgramNameTextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    ''' <summary>
    ''' Generate is enabled only when a mode is checked, the program name, program id, author and
    ''' first file are filled, each key row up to the key count has both name and Pic, and every
    ''' needed file row is filled.
    ''' </summary>
    Private Function EnableGenerateButton() As Boolean
        If Not _
            (SequentialRadioButton.Checked Or BreakPointsRadioButton.Checked Or ParallelismRadioButton.Checked Or MergeRadioButton.Checked Or MergeWithBreakpointsRadioButton.Checked) Then
            Return False
        End If

        If ProgramNameTextBox.Text = "" Or ProgramIdTextBox.Text = "" Or AuthorTextBox.Text = "" Or FileName1TextBox.Text = "" Then
            Return False
        End If

        If KeysGroupBox.Visible Then
            ' Only rows up to the current key count are checked, so hidden rows may stay empty.
            If (_NumberOfKeys >= 1) And (Key1TextBox.Text = "" Or Pic1TextBox.Text = "") Then
                Return False
            End If
            If (_NumberOfKeys >= 2) And (Key2TextBox.Text = "" Or Pic2TextBox.Text = "") Then
                Return False
            End If
            If (_NumberOfKeys >= 3) And (Key3TextBox.Text = "" Or Pic3TextBox.Text = "") Then
                Return False
            End If
            If (_NumberOfKeys >= 4) And (Key4TextBox.Text = "" Or Pic4TextBox.Text = "") Then
                Return False
            End If
            If (_NumberOfKeys >= 5) And (Key5TextBox.Text = "" Or Pic5TextBox.Text = "") Then
                Return False
            End If
        End If

        ' File rows beyond the first are checked only when the file count up-down is visible,
        ' which is only in the merge modes.
        If NumberOfFilesNumericUpDown.Visible Then
            If (_NumberOfFiles >= 2) And (FileName1TextBox.Text = "" Or FileName2TextBox.Text = "") Then
                Return False
            End If

            If (_NumberOfFiles >= 3) And (FileName3TextBox.Text = "") Then
                Return False
            End If
            If (_NumberOfFiles >= 4) And (FileName4TextBox.Text = "") Then
                Return False
            End If
            If (_NumberOfFiles >= 5) And (FileName5TextBox.Text = "") Then
                Return False
            End If
        End If
        ' Parallelism hides the file count up-down but still needs a second file, so file 2 is
        ' checked here.
        If ParallelismRadioButton.Checked Then
            If (FileName2TextBox.Text = "") Then
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub ProgramIdTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgramIdTextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub AuthorTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthorTextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub FileName1TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileName1TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub ParallelismRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParallelismRadioButton.CheckedChanged
        GenerateButton.Enabled = EnableGenerateButton()
        MakeKeysVisible()
    End Sub

    Private Sub MergeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeRadioButton.CheckedChanged
        GenerateButton.Enabled = EnableGenerateButton()
        MakeKeysVisible()
    End Sub

    Private Sub MergeWithBreakpointsRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeWithBreakpointsRadioButton.CheckedChanged
        GenerateButton.Enabled = EnableGenerateButton()
        MakeKeysVisible()
    End Sub

    Private Sub Key1TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Key1TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub Pic1TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic1TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub Key2TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Key2TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub Pic2TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic2TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()

    End Sub

    Private Sub Key3TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Key3TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub Pic3TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic3TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub Key4TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Key4TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub Pic4TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic4TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub Key5TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Key5TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub Pic5TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic5TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Function Get88Value(ByVal vKey As Integer) As Integer
        ' KA VALUE 4 THRU 5
        ' KA VALUE 2 THRU 3  KB VALUE 6 THRU 9
        ' KA VALUE 1 THRU 2  KB VALUE 3 THRU 4  KC VALUE 7 THRU 9
        ' KA VALUE 1         KB VALUE 2         KC VALUE 3 THRU 5  KD   VALUE 7 THRU 9
        ' KA VALUE 1         KB VALUE 2         KC VALUE 3         KD   VALUE 4 THRU 5 KE VALUE 7 THRU 9

        Dim vValues(4, 4) As Integer

        ' Row is the key count minus one and column is the key position minus one. In every row
        ' the used values fall from key 1 to the last key and stay below the end-of-file value 9.
        ' Setting key 1's break (for example 6 with two keys) therefore also satisfies key 2's
        ' level (3 THRU 9) and ends every inner loop. Only cells with a column no larger than the
        ' row are read, and all of those are non-zero.
        vValues(0, 0) = 6
        vValues(0, 1) = 0
        vValues(0, 2) = 0
        vValues(0, 3) = 0
        vValues(0, 4) = 0
        vValues(1, 0) = 6
        vValues(1, 1) = 3
        vValues(1, 2) = 0
        vValues(1, 3) = 0
        vValues(1, 4) = 0
        vValues(2, 0) = 6
        vValues(2, 1) = 4
        vValues(2, 2) = 2
        vValues(2, 3) = 0
        vValues(2, 4) = 0
        vValues(3, 0) = 8
        vValues(3, 1) = 6
        vValues(3, 2) = 4
        vValues(3, 3) = 2
        vValues(3, 4) = 0
        vValues(4, 0) = 8
        vValues(4, 1) = 7
        vValues(4, 2) = 6
        vValues(4, 3) = 4
        vValues(4, 4) = 2
        ' The table is read by the current key count and the key's position, both from zero. With
        ' two keys, key 1 gets vValues(1, 0) = 6 and key 2 gets vValues(1, 1) = 3, which generates
        ' "VALUE 6 THRU 9" and "VALUE 3 THRU 9".
        Return vValues(_NumberOfKeys - 1, vKey - 1)
    End Function

    ''' <summary>
    ''' Each key's INIT section letter is read from this table by key position. GetFinishPrefix
    ''' gives the paired FINISH letter, for example key 1 gives U-INIT and V-FINISH.
    ''' </summary>
    Private Function GetInitPrefix(ByVal vKey As Integer) As String
        'Index starting from zero
        Dim vPrefixes(4)
        ' Key letters fall from U to L as the key number rises. Each pairs with the next letter
        ' for FINISH, and all of them come after E and before W in section order. vKey must be 1
        ' to 5.
        vPrefixes(0) = "U"
        vPrefixes(1) = "S"
        vPrefixes(2) = "Q"
        vPrefixes(3) = "N"
        vPrefixes(4) = "L"
        Return CType(vPrefixes(vKey - 1), String)
    End Function


    Private Function GetFinishPrefix(ByVal vKey As Integer) As String
        'Index starting from zero
        Dim vPrefixes(4)
        ' Each FINISH letter is the one right after its key's INIT letter: V after U, T after S, R
        ' after Q, O after N, M after L.
        vPrefixes(0) = "V"
        vPrefixes(1) = "T"
        vPrefixes(2) = "R"
        vPrefixes(3) = "O"
        vPrefixes(4) = "M"
        Return CType(vPrefixes(vKey - 1), String)
    End Function

    ''' <summary>
    ''' Restores the last saved inputs and starts in sequential mode. Setting the text boxes and
    ''' up-downs raises their change handlers, which update the counts, the layout and the Generate
    ''' button as the values arrive.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vTextbox As TextBox
        ProgramNameTextBox.Text = GetSetting(appname:="GenCobol", section:="General", key:="ProgramName", [default]:="")
        ProgramIdTextBox.Text = GetSetting(appname:="GenCobol", section:="General", key:="ProgramId", [default]:="")
        AuthorTextBox.Text = GetSetting(appname:="GenCobol", section:="General", key:="Author", [default]:="")
        SequentialRadioButton.Checked = True
        ' The saved key count is converted from text, so it must be numeric and within the
        ' up-down's range for the assignment to succeed. Without a saved value one key is used.
        NumberOfBreakpointsNumericUpDown.Value = CType(GetSetting(appname:="GenCobol", section:="Keys", key:="NumberOfKeys", [default]:="1"), Decimal)
        Dim i As Integer
        For i = 1 To MAX_NUMBER_OF_KEYS
            'Retrieve key
            vTextbox = GetTextbox("Key", i)
            vTextbox.Text = GetSetting(appname:="GenCobol", section:="Keys", key:="Key" + CType(i, String), [default]:="")
            vTextbox = GetTextbox("Pic", i)
            vTextbox.Text = GetSetting(appname:="GenCobol", section:="Keys", key:="Pic" + CType(i, String), [default]:="")
        Next
        Dim vNumberOfFiles As Integer
        vNumberOfFiles = CType(GetSetting(appname:="GenCobol", section:="Files", key:="NumberOfFiles", [default]:="2"), Integer)
        ' Sequential and breakpoints runs save a file count of 1, so the value is raised to at
        ' least 2, the smallest count a merge needs. Without a saved value 2 is used.
        NumberOfFilesNumericUpDown.Value = Math.Max(vNumberOfFiles, 2)
        Dim j As Integer
        For j = 1 To MAX_NUMBER_OF_FILES
            vTextbox = GetTextbox("FileName", j)
            vTextbox.Text = GetSetting(appname:="GenCobol", section:="Files", key:="FileName" + CType(j, String), [default]:="")
        Next

    End Sub


    ''' <summary>
    ''' Shows or hides file rows vFrom to vTo inclusive, label and text box together. Nothing
    ''' changes when vFrom is greater than vTo.
    ''' </summary>
    Private Sub MakeFilesVisible(ByVal vFrom As Integer, ByVal vTo As Integer, ByVal vVisible As Boolean)
        Dim vLabel As Label
        Dim vTextbox As TextBox
        Dim i As Integer
        For i = vFrom To vTo
            vLabel = GetLabel("FileName", i)
            vLabel.Visible = vVisible
            vTextbox = GetTextbox("FileName", i)
            vTextbox.Visible = vVisible
        Next
    End Sub


    Private Sub NumberOfFilesNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumberOfFilesNumericUpDown.ValueChanged
        ' The field is updated before the layout so MakeKeysVisible and EnableGenerateButton see
        ' the new count.
        _NumberOfFiles = CType(NumberOfFilesNumericUpDown.Value, Integer)
        MakeKeysVisible()
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub FileName2TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileName2TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()

    End Sub

    Private Sub FileName3TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileName3TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub FileName4TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileName4TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    Private Sub FileName5TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileName5TextBox.TextChanged
        GenerateButton.Enabled = EnableGenerateButton()
    End Sub

    ''' <summary>
    ''' Check that it is a valid operation 
    ''' </summary>
    ''' <returns>True if it is valid, False otherwise</returns>
    Public Function telleto06() As Boolean
        Dim vYear As Integer = 1950
        Dim vMonth As Integer = 1

        vYear += 61
        vMonth += 2

        ' Month and year are compared with their own limits separately, and either one being later
        ' makes the result False, which stops generation through Initialize.
        If Today.Month > vMonth Or Today.Year > vYear Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Produce error message on undefined error
    ''' </summary>
    ''' <returns></returns>
    Public Function telleto12() As Boolean
        MsgBox("Undefined error encountered. Please call the program developer")
    End Function

End Class
