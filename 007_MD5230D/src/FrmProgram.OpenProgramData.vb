' Loads a motion program file into the shared table gPrgmTable and, when asked, into the
' DgvProgram grid. OpenProgramTableSet reads the file as Shift-JIS lines and passes the same line
' array to OpenProgramDataReadingX, then to OpenProgramDataReadingY when gExecMode is TwoAxes.
' Each reader finds its own section header, clears that axis's data through PFrmJogStatus, and
' writes one table row per non-comment line, up to 1000 rows. StrageOpenConfigurationData scans a
' line array for the configuration section and hands each line's fields to
' AnalizeOpenConfigurationData. Every method logs an exception to the console with its name and
' then rethrows it.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.IO

Partial Public Class FrmProgram
    Inherits Form

#Region "Open"

    ''' <summary>
    ''' Reads FileName and fills the X columns of gPrgmTable, plus the Y columns in two-axis mode,
    ''' then returns the raw lines. Mode "0" is passed, so the readers update only the table and
    ''' leave the grid untouched.
    ''' </summary>
    Private Function OpenProgramTableSet(ByVal FileName As String) As String()

        Dim sjisEnc As Encoding
        Dim ProgramData As String()
        ' ReadAllLines runs outside the Try, so a missing or unreadable file throws without the
        ' console log below.
        sjisEnc = Encoding.GetEncoding("shift_jis")
        ProgramData = File.ReadAllLines(FileName, sjisEnc)

        Try

            Call OpenProgramDataReadingX("0", ProgramData)

            ' The Y section is read only in two-axis mode; otherwise the Y columns keep whatever
            ' they held.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                Call OpenProgramDataReadingY("0", ProgramData)
            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        Finally
            ' The return value is set in Finally, but after an exception the rethrow still
            ' propagates, so the caller never receives it in that case.
            OpenProgramTableSet = ProgramData
        End Try


    End Function

    ''' <summary>
    ''' Parses the "[Program]" section into the X-axis columns of gPrgmTable. Mode is converted with
    ''' CDbl, so it must be numeric: "1" also writes each row into DgvProgram, and any other number
    ''' updates the table only. Rows are written by index into existing gPrgmTable rows, so the
    ''' table must already hold as many rows as lines are read, up to 1000.
    ''' </summary>
    Private Sub OpenProgramDataReadingX(ByVal Mode As String, ByVal Data As String())

        Dim FirstLine As Integer = 0
        Dim StartLine As Integer = 0

        Dim tempPreviousLabel As String = ""

        Dim fieldsLength As Integer = 0

        Dim fields As String()
        Dim i As Integer, j As Integer

        Dim Label As String
        Dim Row As DataRow

        Dim tempCmd As String()
        Dim tempSpd As String()
        Dim tempTimer As String()
        Dim tempEnd As String()
        Dim tempData As String()

        Try

            fieldsLength = 0
            tempPreviousLabel = ""

            i = 0
            fields = Data(i).Split(CChar(","))

            ' The header is checked on the first line before scanning. Both paths leave i on the
            ' line just after the header.
            If fields(0) <> "[Program]" Then

                Do

                    fields = Data(i).Split(CChar(","))
                    i = i + 1
                    ' With no "[Program]" header anywhere, the X data is cleared, grid rows 0 to
                    ' 999 are blanked when Mode is 1, and nothing is loaded.
                    If i >= Data.Length Then

                        PFrmJogStatus.ClearProgramCommandX_DataTable()
                        i = 0

                        Do
                            If (CDbl(Mode) = 1) Then

                                DgvProgram("Label", i).Value = ""
                                DgvProgram("CmdX", i).Value = ""
                                DgvProgram("DataX", i).Value = ""
                                DgvProgram("SpeedX", i).Value = ""
                                DgvProgram("TimerX", i).Value = ""
                                DgvProgram("EndX", i).Value = ""
                                DgvProgram("DataPulseX", i).Value = ""

                            End If

                            i = i + 1
                        Loop While (i <= 999)

                        Exit Sub

                    End If

                Loop While fields(0) <> "[Program]"

            Else
                i = i + 1
            End If

            ' Existing X command data is cleared before the new rows are written.
            PFrmJogStatus.ClearProgramCommandX_DataTable()

            StartLine = i
            FirstLine = i

            j = 0
            ' j counts the rows written and FirstLine counts the file lines read. The loop ends
            ' after 1000 rows or at the end of the data.
            Do

                fields = Data(FirstLine).Split(CChar(","))

                fieldsLength = fields.Length - 1

                ' The empty check is needed because Substring(0, 1) throws on an empty string.
                ' Lines starting with "/" are skipped without advancing j, so rows stay
                ' contiguous. If the skipped line is the last one, the method returns before the
                ' trailing grid rows are blanked.
                If fields(0) <> "" Then
                    If fields(0).Substring(0, 1) = "/" Then
                        FirstLine = FirstLine + 1
                        If FirstLine = Data.Length Then
                            Exit Sub
                        Else
                            Continue Do
                        End If
                    End If
                End If

                ' The new row stays detached and only holds values; they are copied into existing
                ' row j further down.
                Row = gPrgmTable.NewRow
                Label = ""


                tempCmd = New String(1) {}
                tempData = New String(1) {}
                tempSpd = New String(1) {}
                tempTimer = New String(1) {}
                tempEnd = New String(1) {}


                Row("FirmLabel") = ""
                Row("LabelRowNo") = ""
                Row("JumpLabel") = ""
                ' RowNo is zero-padded to three digits, so j = 7 gives "007".
                Row("RowNo") = j.ToString("000")


                ' A label is shown only when it differs from the previous one. Tracing first
                ' fields "A","A","","A","J1","J1" gives labels "A","","","A","J1","J1": the empty
                ' field resets the remembered label, so the next "A" shows again.
                If fieldsLength >= 0 Then

                    If tempPreviousLabel = "" Then
                        Row("Label") = fields(0)
                        tempPreviousLabel = fields(0)

                    Else

                        ' tempPreviousLabel is non-empty here, so the equality never holds. An
                        ' empty first field therefore stores "" and clears tempPreviousLabel.
                        If fields(0) = "" Then

                            If fields(0) = tempPreviousLabel Then
                                Row("Label") = ""

                            Else
                                Row("Label") = fields(0)
                                tempPreviousLabel = fields(0)

                            End If

                        Else

                            ' Labels starting with "J" are always kept, even when repeated, and do
                            ' not replace tempPreviousLabel.
                            If fields(0).Substring(0, 1) = "J" Then
                                Row("Label") = fields(0)

                            Else

                                If fields(0) = tempPreviousLabel Then
                                    Row("Label") = ""

                                Else
                                    Row("Label") = fields(0)
                                    tempPreviousLabel = fields(0)

                                End If

                            End If

                        End If

                    End If

                Else
                    Row("Label") = ""

                End If

                Label = Row("Label")

                If fieldsLength >= 1 Then
                    ' A "BLK" command is stored and shown as an empty command.
                    If fields(1) = "BLK" Then
                        tempCmd(0) = ""
                    Else
                        tempCmd(0) = fields(1)
                    End If

                Else
                    tempCmd(0) = ""
                End If

                ' In single-axis mode the listed commands become "NOP". tempCmd is changed too, so
                ' the grid and the DataX formatting below also see "NOP".
                If (gExecMode = SharedEnum.ExecMode.TwoAxes) Then
                    Row("CmdX") = tempCmd(0)
                Else

                    If tempCmd(0) = "LNI" OrElse
                    tempCmd(0) = "CEN" OrElse
                    tempCmd(0) = "CWI" OrElse
                    tempCmd(0) = "CCW" OrElse
                    tempCmd(0) = "ABB" OrElse
                    tempCmd(0) = "ICB" OrElse
                    tempCmd(0) = "HMB" OrElse
                    tempCmd(0) = "RNY" OrElse
                    tempCmd(0) = "WTY" Then

                        Row("CmdX") = "NOP"
                        tempCmd(0) = "NOP"
                    Else
                        Row("CmdX") = tempCmd(0)
                    End If

                End If

                ' Missing trailing fields default to "". For example, a line of three fields fills
                ' CmdX and DataX and leaves SpeedX, TimerX and EndX empty.
                If fieldsLength >= 2 Then
                    tempData(0) = fields(2)
                Else
                    tempData(0) = ""
                End If
                Row("DataX") = tempData(0)


                If fieldsLength >= 3 Then
                    tempSpd(0) = fields(3)
                Else
                    tempSpd(0) = ""

                End If
                Row("SpeedX") = tempSpd(0)


                If fieldsLength >= 4 Then
                    tempTimer(0) = fields(4)
                Else
                    tempTimer(0) = ""
                End If
                Row("TimerX") = tempTimer(0)

                If fieldsLength >= 5 Then
                    tempEnd(0) = fields(5)
                Else
                    tempEnd(0) = ""
                End If
                Row("EndX") = tempEnd(0)

                ' In the grid, DataX shows the value formatted by EditProgramGridDataField for the
                ' X axis, while DataPulseX keeps the raw field text.
                If CDbl(Mode) = 1 Then

                    DgvProgram("Label", j).Value = Label

                    DgvProgram("CmdX", j).Value = tempCmd(0)
                    Dim lProgramGrid As New ProgramGrid
                    DgvProgram("DataX", j).Value = lProgramGrid.EditProgramGridDataField("X", tempCmd(0), tempData(0), 2)


                    DgvProgram("SpeedX", j).Value = tempSpd(0)
                    DgvProgram("TimerX", j).Value = tempTimer(0)
                    DgvProgram("EndX", j).Value = tempEnd(0)
                    DgvProgram("DataPulseX", j).Value = tempData(0)

                End If

                ' Row j must already exist in gPrgmTable; this indexer fails rather than adding a
                ' row.
                gPrgmTable.Rows(j)("Label") = Row("Label")
                gPrgmTable.Rows(j)("FirmLabel") = Row("FirmLabel")
                gPrgmTable.Rows(j)("LabelRowNo") = Row("LabelRowNo")
                gPrgmTable.Rows(j)("JumpLabel") = Row("JumpLabel")

                gPrgmTable.Rows(j)("RowNo") = Row("RowNo")

                gPrgmTable.Rows(j)("CmdX") = Row("CmdX")

                gPrgmTable.Rows(j)("DataX") = Row("DataX")

                gPrgmTable.Rows(j)("SpeedX") = Row("SpeedX")

                gPrgmTable.Rows(j)("TimerX") = Row("TimerX")

                gPrgmTable.Rows(j)("EndX") = Row("EndX")

                j = j + 1
                FirstLine = FirstLine + 1
                ' Stopping at the end of the data leaves j at the first unused row, where the
                ' blanking loop below starts.
                If FirstLine = Data.Length Then Exit Do

            Loop While (j <= 999)

            ' Grid rows after the last loaded line are blanked, so no content from an earlier
            ' program remains visible.
            Do While (j <= 999)

                If (CDbl(Mode) = 1) Then

                    DgvProgram("Label", j).Value = ""
                    DgvProgram("CmdX", j).Value = ""
                    DgvProgram("DataX", j).Value = ""
                    DgvProgram("SpeedX", j).Value = ""
                    DgvProgram("TimerX", j).Value = ""
                    DgvProgram("EndX", j).Value = ""
                    DgvProgram("DataPulseX", j).Value = ""

                End If

                j = j + 1
            Loop

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        End Try


    End Sub

    ''' <summary>
    ''' Parses the "[ProgramY]" section into the Y-axis columns in the same way as the X reader.
    ''' Unlike the X reader, it stops at a "[Configuration]" line and applies no "NOP" substitution.
    ''' </summary>
    Private Sub OpenProgramDataReadingY(ByVal Mode As String, ByVal Data As String())

        Dim FirstLine As Integer = 0
        Dim StartLine As Integer = 0

        Dim tempPreviousLabel As String = ""

        Dim fieldsLength As Integer = 0

        Dim fields As String()
        Dim i As Integer, j As Integer

        Dim Label As String
        Dim Row As DataRow

        Dim tempCmd As String()
        Dim tempSpd As String()
        Dim tempTimer As String()
        Dim tempEnd As String()
        Dim tempData As String()

        Try

            fieldsLength = 0
            tempPreviousLabel = ""

            i = 0
            fields = Data(i).Split(CChar(","))

            ' As in the X reader, both paths leave i on the line after the "[ProgramY]" header.
            If fields(0) <> "[ProgramY]" Then

                Do

                    fields = Data(i).Split(CChar(","))
                    i = i + 1
                    ' With no "[ProgramY]" header, the Y data is cleared and, when Mode is 1, the
                    ' Y grid columns are blanked.
                    If i >= Data.Length Then

                        PFrmJogStatus.ClearProgramCommandY_DataTable()
                        i = 0

                        Do
                            If (CDbl(Mode) = 1) Then

                                DgvProgram("LabelY", i).Value = ""
                                DgvProgram("CmdY", i).Value = ""
                                DgvProgram("DataY", i).Value = ""
                                DgvProgram("SpeedY", i).Value = ""
                                DgvProgram("TimerY", i).Value = ""
                                DgvProgram("EndY", i).Value = ""
                                DgvProgram("DataPulseY", i).Value = ""

                            End If

                            i = i + 1
                        Loop While (i <= 999)

                        Exit Sub

                    End If

                Loop While fields(0) <> "[ProgramY]"

            Else
                i = i + 1
            End If

            PFrmJogStatus.ClearProgramCommandY_DataTable()

            StartLine = i
            FirstLine = i

            j = 0
            Do

                fields = Data(FirstLine).Split(CChar(","))

                ' A "[Configuration]" line ends the Y section. The rows after it are then blanked
                ' in the grid, just as at the end of the data.
                If fields(0) = "[Configuration]" Then
                    Exit Do
                Else
                    fieldsLength = fields.Length - 1
                End If

                If fields(0) <> "" Then
                    If fields(0).Substring(0, 1) = "/" Then
                        FirstLine = FirstLine + 1
                        If FirstLine = Data.Length Then
                            Exit Sub
                        Else
                            Continue Do
                        End If
                    End If
                End If

                Row = gPrgmTable.NewRow
                Label = ""

                tempCmd = New String(1) {}
                tempData = New String(1) {}
                tempSpd = New String(1) {}
                tempTimer = New String(1) {}
                tempEnd = New String(1) {}


                Row("FirmLabelY") = ""
                Row("LabelRowNoY") = ""
                Row("JumpLabelY") = ""
                Row("RowNoY") = j.ToString("000")


                ' The same label rules as the X reader apply: a repeated label is blanked, an
                ' empty field resets the remembered label, and labels starting with "J" are always
                ' kept.
                If fieldsLength >= 0 Then

                    If tempPreviousLabel = "" Then
                        Row("LabelY") = fields(0)
                        tempPreviousLabel = fields(0)

                    Else

                        If fields(0) = "" Then

                            If fields(0) = tempPreviousLabel Then
                                Row("LabelY") = ""

                            Else
                                Row("LabelY") = fields(0)
                                tempPreviousLabel = fields(0)

                            End If

                        Else

                            If fields(0).Substring(0, 1) = "J" Then
                                Row("LabelY") = fields(0)

                            Else

                                If fields(0) = tempPreviousLabel Then
                                    Row("LabelY") = ""

                                Else
                                    Row("LabelY") = fields(0)
                                    tempPreviousLabel = fields(0)

                                End If

                            End If

                        End If

                    End If

                Else
                    Row("LabelY") = ""

                End If

                Label = Row("LabelY")

                If fieldsLength >= 1 Then
                    If fields(1) = "BLK" Then
                        tempCmd(0) = ""
                    Else
                        tempCmd(0) = fields(1)
                    End If

                Else
                    tempCmd(0) = ""
                End If

                ' The Y command is stored as read, with only "BLK" turned into an empty string.
                Row("CmdY") = tempCmd(0)

                If fieldsLength >= 2 Then
                    tempData(0) = fields(2)
                Else
                    tempData(0) = ""
                End If
                Row("DataY") = tempData(0)


                If fieldsLength >= 3 Then
                    tempSpd(0) = fields(3)
                Else
                    tempSpd(0) = ""

                End If
                Row("SpeedY") = tempSpd(0)


                If fieldsLength >= 4 Then
                    tempTimer(0) = fields(4)
                Else
                    tempTimer(0) = ""
                End If
                Row("TimerY") = tempTimer(0)

                If fieldsLength >= 5 Then
                    tempEnd(0) = fields(5)
                Else
                    tempEnd(0) = ""
                End If
                Row("EndY") = tempEnd(0)

                If CDbl(Mode) = 1 Then

                    Dim lProgramGrid As New ProgramGrid
                    DgvProgram("LabelY", j).Value = Label
                    DgvProgram("CmdY", j).Value = tempCmd(0)
                    ' The DataY value is formatted for the Y axis, and DataPulseY keeps the raw
                    ' text.
                    DgvProgram("DataY", j).Value = lProgramGrid.EditProgramGridDataField("Y", tempCmd(0), tempData(0), 2)


                    DgvProgram("SpeedY", j).Value = tempSpd(0)
                    DgvProgram("TimerY", j).Value = tempTimer(0)
                    DgvProgram("EndY", j).Value = tempEnd(0)
                    DgvProgram("DataPulseY", j).Value = tempData(0)

                End If

                ' The Y values are copied into the same row index j as the X data, so the X and Y
                ' program lines share gPrgmTable rows.
                gPrgmTable.Rows(j)("LabelY") = Row("LabelY")
                gPrgmTable.Rows(j)("FirmLabelY") = Row("FirmLabelY")
                gPrgmTable.Rows(j)("LabelRowNoY") = Row("LabelRowNoY")
                gPrgmTable.Rows(j)("JumpLabelY") = Row("JumpLabelY")

                gPrgmTable.Rows(j)("RowNoY") = Row("RowNoY")

                gPrgmTable.Rows(j)("CmdY") = Row("CmdY")

                gPrgmTable.Rows(j)("DataY") = Row("DataY")

                gPrgmTable.Rows(j)("SpeedY") = Row("SpeedY")

                gPrgmTable.Rows(j)("TimerY") = Row("TimerY")

                gPrgmTable.Rows(j)("EndY") = Row("EndY")


                j = j + 1
                FirstLine = FirstLine + 1
                If FirstLine = Data.Length Then Exit Do

            Loop While (j <= 999)

            Do While (j <= 999)

                If (CDbl(Mode) = 1) Then

                    DgvProgram("LabelY", j).Value = ""
                    DgvProgram("CmdY", j).Value = ""
                    DgvProgram("DataY", j).Value = ""
                    DgvProgram("SpeedY", j).Value = ""
                    DgvProgram("TimerY", j).Value = ""
                    DgvProgram("EndY", j).Value = ""
                    DgvProgram("DataPulseY", j).Value = ""

                End If

                j = j + 1
            Loop

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Finds the "[Configuration]" section and passes the comma-split fields of each following line
    ''' to AnalizeOpenConfigurationData.
    ''' </summary>
    Private Sub StrageOpenConfigurationData(ByVal Data As String())

        Dim FirstLine As Integer
        Dim StartLine As Integer
        Dim fields As String()
        Dim i As Integer

        Try

            StartLine = 0
            i = StartLine

            fields = Data(i).Split(CChar(","))

            ' When no "[Configuration]" header exists, the method returns without passing any line
            ' on.
            If fields(0) <> "[Configuration]" Then
                Do

                    fields = Data(i).Split(CChar(","))
                    i = i + 1
                    If i >= Data.Length Then
                        Exit Sub
                    End If

                Loop While (fields(0) <> "[Configuration]")
            Else
                i = i + 1
            End If

            FirstLine = i
            ' Every line after the header is passed on, including empty ones, until a "[Program]"
            ' line or the end of the data.
            For i = FirstLine To Data.Length - 1

                fields = Data(i).Split(CChar(","))

                If fields(0) = "[Program]" Then
                    Exit For
                End If

                AnalizeOpenConfigurationData(fields)

            Next

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        End Try


    End Sub
#End Region

End Class
