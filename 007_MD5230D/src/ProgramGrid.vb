' Builds and displays a table of program steps for two axes, X and Y. CreateProgramTable fills the
' shared gPrgmTable with 1000 blank rows of 20 string columns, one set of ten for each axis.
' ShowProgram and ShowProgramY walk those rows and copy them into a form's DgvProgram grid,
' showing each label only once per run and blanking BLK steps. Data cells pass through
' EditProgramGridDataField, which picks the axis columns with GetTargetCol and reformats the data
' by command code, converting positions through ComPort. CreateProgramTable must run before either
' Show method, and the grid needs a row for each table row.
Option Explicit On
Imports System.Text
Imports System.Reflection

''' <summary>
''' Its methods read and write the shared gPrgmTable rather than instance fields; the only instance
''' state is the ProgramValue list and the disposal flag.
''' </summary>
Public Class ProgramGrid : Implements IDisposable
    Private _mProgramValue As ArrayList
    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ''' <summary>
    ''' Stores and returns the list reference as given, with no copy or validation.
    ''' </summary>
    Public Property ProgramValue() As ArrayList
        Set(ByVal Value As ArrayList)
            _mProgramValue = Value
        End Set
        Get
            Return _mProgramValue
        End Get
    End Property

    ''' <summary>
    ''' Replaces gPrgmTable with a new table on each call, so rows loaded earlier are dropped and
    ''' code holding the old table no longer sees the current one.
    ''' </summary>
    Public Shared Sub CreateProgramTable()
        gPrgmTable = New DataTable("Program")
        gPrgmTable.Columns.Add("Label", GetType(String))
        gPrgmTable.Columns.Add("FirmLabel", GetType(String))
        gPrgmTable.Columns.Add("JumpLabel", GetType(String))
        gPrgmTable.Columns.Add("LabelRowNo", GetType(String))
        gPrgmTable.Columns.Add("RowNo", GetType(String))
        gPrgmTable.Columns.Add("CmdX", GetType(String))
        gPrgmTable.Columns.Add("DataX", GetType(String))
        gPrgmTable.Columns.Add("SpeedX", GetType(String))
        gPrgmTable.Columns.Add("TimerX", GetType(String))
        gPrgmTable.Columns.Add("EndX", GetType(String))
        ' The Y set repeats the ten X columns with a Y suffix, while the X label columns carry no
        ' suffix; GetTargetCol and the Show methods rely on these exact names.
        gPrgmTable.Columns.Add("LabelY", GetType(String))
        gPrgmTable.Columns.Add("FirmLabelY", GetType(String))
        gPrgmTable.Columns.Add("JumpLabelY", GetType(String))
        gPrgmTable.Columns.Add("LabelRowNoY", GetType(String))
        gPrgmTable.Columns.Add("RowNoY", GetType(String))
        gPrgmTable.Columns.Add("CmdY", GetType(String))
        gPrgmTable.Columns.Add("DataY", GetType(String))
        gPrgmTable.Columns.Add("SpeedY", GetType(String))
        gPrgmTable.Columns.Add("TimerY", GetType(String))
        gPrgmTable.Columns.Add("EndY", GetType(String))
        '-- add a blank line
        Dim r As DataRow
        Try
            ' Pre-fills a fixed 1000 rows (0 to 999) with every column set to an empty string; the
            ' Show methods walk all of them, so the grid must offer at least 1000 rows.
            For RowNo = 0 To 999

                r = gPrgmTable.NewRow()
                r.Item("Label") = ""
                r.Item("FirmLabel") = ""
                r.Item("JumpLabel") = ""
                r.Item("LabelRowNo") = ""
                r.Item("RowNo") = ""
                r.Item("CmdX") = ""
                r.Item("DataX") = ""
                r.Item("SpeedX") = ""
                r.Item("TimerX") = ""
                r.Item("EndX") = ""
                r.Item("LabelY") = ""
                r.Item("FirmLabelY") = ""
                r.Item("JumpLabelY") = ""
                r.Item("LabelRowNoY") = ""
                r.Item("RowNoY") = ""
                r.Item("CmdY") = ""
                r.Item("DataY") = ""
                r.Item("SpeedY") = ""
                r.Item("TimerY") = ""
                r.Item("EndY") = ""

                gPrgmTable.Rows.Add(r)
            Next

        Catch ex As Exception
            ' Logs the message with this method's name, then rethrows so the caller still sees the
            ' failure.
            Console.WriteLine(ex.Message & " " & MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Copies every X-axis row of gPrgmTable into DgvProgram, with cnt keeping the grid row in step
    ''' with the table row.
    ''' </summary>
    Public Sub ShowProgram(ByVal f As FrmProgram)

        Dim cnt As Integer = 0
        Dim searchLabel = ""
        Dim preLabel = ""
        Dim r As Object
        Dim FirmLabel = ""

        For Each r In gPrgmTable.Rows

            '--------------------------------------------------
            '   Label
            '--------------------------------------------------
            If (searchLabel = "") Then
                ' While no label has been seen, the row's Label is shown and remembered; if it is
                ' empty, searchLabel stays empty and the next row takes this branch again.
                f.DgvProgram.Item("Label", cnt).Value = r("Label").ToString
                searchLabel = r("Label").ToString

            ElseIf r("JumpLabel").ToString <> "000" AndAlso _
            r("JumpLabel").ToString <> "" Then
                ' A jump label other than "000" takes priority over the row's own label and leaves
                ' searchLabel unchanged.
                f.DgvProgram.Item("Label", cnt).Value = r("JumpLabel").ToString
            ElseIf r("Label").ToString = searchLabel Then
                ' Repeats of the current label show blank, so a label appears only on the first
                ' row of its run. Example: labels A, A, B show as A, blank, B.
                f.DgvProgram.Item("Label", cnt).Value = ""
            Else

                f.DgvProgram.Item("Label", cnt).Value = r("Label").ToString
                searchLabel = r("Label").ToString
            End If
            '--------------------------------------------------
            '   Cmd
            '--------------------------------------------------
            If r("CmdX").ToString = "BLK" Then
                ' A BLK command clears all six X cells, including the pulse column, instead of
                ' showing the stored values.
                f.DgvProgram.Item("CmdX", cnt).Value = ""
                f.DgvProgram.Item("DataX", cnt).Value = ""
                f.DgvProgram.Item("SpeedX", cnt).Value = ""
                f.DgvProgram.Item("TimerX", cnt).Value = ""
                f.DgvProgram.Item("EndX", cnt).Value = ""
                f.DgvProgram.Item("DataPulseX", cnt).Value = ""

            Else
                f.DgvProgram.Item("CmdX", cnt).Value = r("CmdX").ToString
                ' The same stored data feeds two cells: Disp mode gives the converted display
                ' value for position commands, while Pulse mode gives the stored text.
                f.DgvProgram.Item("DataX", cnt).Value = EditProgramGridDataField("X", r, SharedEnum.GetPosDataMode.Disp)
                f.DgvProgram.Item("SpeedX", cnt).Value = r("SpeedX").ToString
                f.DgvProgram.Item("TimerX", cnt).Value = r("TimerX").ToString
                f.DgvProgram.Item("EndX", cnt).Value = r("EndX").ToString
                f.DgvProgram.Item("DataPulseX", cnt).Value = EditProgramGridDataField("X", r, SharedEnum.GetPosDataMode.Pulse)
            End If
            '--------------------------------------------------
            cnt += 1
        Next
        ' Selects row 0's label cell and makes it current, which requires the grid to have at
        ' least one row.
        f.DgvProgram.Item("Label", 0).Selected = True
        f.DgvProgram.CurrentCell = f.DgvProgram.Item("Label", 0)

    End Sub
    ''' <summary>
    ''' Same walk as ShowProgram over the Y columns; it differs only in how the first label is
    ''' found.
    ''' </summary>
    Public Sub ShowProgramY(ByVal f As FrmProgram)

        Dim cnt As Integer = 0
        Dim searchLabel = ""
        Dim preLabel = ""
        Dim r As Object
        Dim FirmLabel = ""

        For Each r In gPrgmTable.Rows

            '--------------------------------------------------
            '   Label
            '--------------------------------------------------
            If (searchLabel = "") Then
                ' Before any Y label is found, "S00" and "000" show blank and do not become
                ' searchLabel, so the search for a first label continues on later rows.
                If r("LabelY").ToString = "S00" OrElse r("LabelY").ToString = "000" Then
                    f.DgvProgram.Item("LabelY", cnt).Value = ""
                Else
                    f.DgvProgram.Item("LabelY", cnt).Value = r("LabelY").ToString
                    searchLabel = r("LabelY").ToString
                End If

            ElseIf r("JumpLabelY").ToString <> "000" AndAlso _
            r("JumpLabelY").ToString <> "" Then
                f.DgvProgram.Item("LabelY", cnt).Value = r("JumpLabelY").ToString
            ElseIf r("LabelY").ToString = searchLabel Then
                f.DgvProgram.Item("LabelY", cnt).Value = ""
            Else

                f.DgvProgram.Item("LabelY", cnt).Value = r("LabelY").ToString
                searchLabel = r("LabelY").ToString
            End If
            '--------------------------------------------------
            '   Cmd
            '--------------------------------------------------
            If r("CmdY").ToString = "BLK" Then
                f.DgvProgram.Item("CmdY", cnt).Value = ""
                f.DgvProgram.Item("DataY", cnt).Value = ""
                f.DgvProgram.Item("SpeedY", cnt).Value = ""
                f.DgvProgram.Item("TimerY", cnt).Value = ""
                f.DgvProgram.Item("EndY", cnt).Value = ""
                f.DgvProgram.Item("DataPulseY", cnt).Value = ""

            Else
                f.DgvProgram.Item("CmdY", cnt).Value = r("CmdY").ToString
                f.DgvProgram.Item("DataY", cnt).Value = EditProgramGridDataField("Y", r, SharedEnum.GetPosDataMode.Disp)
                f.DgvProgram.Item("SpeedY", cnt).Value = r("SpeedY").ToString
                f.DgvProgram.Item("TimerY", cnt).Value = r("TimerY").ToString
                f.DgvProgram.Item("EndY", cnt).Value = r("EndY").ToString
                f.DgvProgram.Item("DataPulseY", cnt).Value = EditProgramGridDataField("Y", r, SharedEnum.GetPosDataMode.Pulse)
            End If
            '--------------------------------------------------
            cnt += 1
        Next
        f.DgvProgram.Item("LabelY", 0).Selected = True
        f.DgvProgram.CurrentCell = f.DgvProgram.Item("LabelY", 0)

    End Sub
    ''' <summary>
    ''' Formats one row's data cell for the given axis according to its command code. Each branch
    ''' appends only once, at its end, and any exception is swallowed, so a failing row returns an
    ''' empty string.
    ''' </summary>
    Public Function EditProgramGridDataField(ByVal Axis As String, ByVal r As DataRow, ByVal ModePosData As Integer) As String
        Dim getData As New System.Text.StringBuilder

        Try

            ' A fresh ProgramGrid is used only to look up the column names for Axis.
            Dim Col As New ProgramGrid
            Dim tcol = Col.GetTargetCol(Axis)
            Select Case r(tcol.Cmd).ToString
                Case "OUT"
                    Dim line As String = ""
                    ' OUT data: the first two characters are the port, and a last character of "1"
                    ' means On; anything else, including empty data, means Off. Example: "05 ; 1"
                    ' gives "05 ; On".
                    Dim Port As String = Microsoft.VisualBasic.Left(r(tcol.Data).ToString, 2)
                    If Microsoft.VisualBasic.Right(r(tcol.Data).ToString, 1) = "1" Then
                        line = "On"
                    Else
                        line = "Off"
                    End If
                    getData.Append(Port & " ; " & line)
                Case "OTP"
                    Dim line As String
                    ' OTP: the port is the first two characters, and the value is taken from the
                    ' sixth character on (Mid is 1-based), after "pp ; ". Example: "05 ; 120"
                    ' gives "05 ; 120".
                    Dim Port As String = Microsoft.VisualBasic.Left(r(tcol.Data).ToString, 2)
                    line = Mid(r(tcol.Data).ToString(), 6)
                    getData.Append(Port & " ; " & line)
                Case "IJP"
                    Dim sep1 As Integer = r(tcol.Data).ToString.IndexOf(";")
                    Dim sep2 As Integer = r(tcol.Data).ToString.IndexOf(";", sep1 + 1)
                    ' IJP data must look like "n ; v ; rest" with one space around each ";". For
                    ' "3 ; 1 ; L10": sep1 = 2 and sep2 = 6, so the port is "3" shown as "03",
                    ' the flag Substring(4, 1) is "1" giving Hi, and jumpLabel is "L10". Result: "03 ;
                    ' Hi ; L10".
                    Dim port1num As Integer = Integer.Parse(r(tcol.Data).ToString.Substring(0, sep1 - 1))
                    Dim port1Str As String = port1num.ToString("00")
                    Dim jumpLabel As String = r(tcol.Data).ToString.Substring(sep2 + 2)
                    Dim levelText As String = ""

                    ' Any flag other than exactly "1", such as "0" or a longer value, gives Low.
                    If r(tcol.Data).ToString.Substring(sep1 + 2, sep2 - sep1 - 3) = "1" Then
                        levelText = "Hi"
                    Else
                        levelText = "Low"
                    End If

                    getData.Append(port1Str & " ; " & levelText & " ; " & jumpLabel)
                Case "PJP"

                    ' PJP data is "position ; label": the position ends one character before ";"
                    ' and the label starts two characters after it. If there is no ";", edpos is
                    ' -1, Substring throws, and the cell comes back empty.
                    Dim edpos As Integer = r(tcol.Data).ToString.IndexOf(";")
                    Dim StrLine As String = r(tcol.Data).ToString.Substring(0, edpos - 1)
                    Dim StrLabel As String = r(tcol.Data).ToString.Substring(edpos + 2)
                    Dim ComPort1 As New ComPort
                    Dim DispPositionFormat As String = ComPort1.GetDispPositionFormat(Axis)
                    Dim DispPositionData As Double
                    ' Only Disp mode converts the position through ComPort and removes any commas
                    ' from the formatted value; Pulse mode keeps the stored text.
                    If ModePosData = SharedEnum.GetPosDataMode.Disp Then
                        DispPositionData = ComPort1.GetPositionDispValue2(Axis, Double.Parse(StrLine))
                        StrLine = Replace(DispPositionData.ToString(DispPositionFormat), ",", "")
                    End If
                    ComPort1.Dispose()
                    getData.Append(StrLine & " ; " & StrLabel)
                    '----------------------------------------------------------------
                Case "ABS", "INC", "ABA", "ICA", "ABB", "ICB", _
                    "POS", "LNI", "CEN", "CCW", "CWI", "WTP"
                    ' Position commands hold a bare number. Disp mode converts it and formats it
                    ' with the axis format, while Pulse mode returns it as stored. Empty or
                    ' non-numeric data makes Double.Parse throw, so the Disp cell comes back
                    ' empty.
                    Dim ComPort1 As New ComPort
                    Dim DispPositionFormat As String = ComPort1.GetDispPositionFormat(Axis)
                    Dim DispPositionData As Double
                    If ModePosData = SharedEnum.GetPosDataMode.Disp Then
                        DispPositionData = ComPort1.GetPositionDispValue2(Axis, Double.Parse(r(tcol.Data).ToString))
                        getData.Append(Replace(DispPositionData.ToString(DispPositionFormat), ",", ""))
                    Else
                        getData.Append(r(tcol.Data).ToString)
                    End If
                    ComPort1.Dispose()

                    '----------------------------------------------------------------
                Case Else
                    ' Other commands show their data unchanged.
                    getData.Append(r(tcol.Data).ToString)
            End Select
        Catch ex As Exception
        Finally
            ' Assigning the function name in Finally sets the return value, even after a swallowed
            ' exception.
            EditProgramGridDataField = getData.ToString()
        End Try
    End Function
    ''' <summary>
    ''' Converts a raw data string for Cmd into display form. getData starts out holding Data, and
    ''' every step inside the Try that can throw runs before getData is cleared, so on any failure
    ''' the input is returned unchanged.
    ''' </summary>
    Public Function EditProgramGridDataField(ByVal Axis As String, ByVal Cmd As String, _
                                             ByVal Data As String, ByVal Mode As Integer) As String
        Dim getData As New System.Text.StringBuilder
        getData.Append(Data)
        Dim chk As New CheckItem
        Dim Position As Double
        Try

            Dim Col As New ProgramGrid
            Dim tcol = Col.GetTargetCol(Axis)
            Select Case Cmd

                Case "PJP"
                    Dim cpp As New ComPort
                    Dim edpos As Integer = Data.IndexOf(";")
                    If Not edpos = -1 Then
                        ' The position is taken up to one character before ";", but the label
                        ' keeps that character. For "100 ; L1", edpos is 4, the position is "100",
                        ' and StrLabel is " ; L1".
                        Position = Double.Parse(Data.Substring(0, edpos - 1))
                        Dim StrLine As String = Position.ToString
                        Dim StrLabel As String = Data.Substring(edpos - 1)
                        ' The parsed position is checked as a mandatory numeric item; only a
                        ' result of 0 leads to conversion, otherwise the result stays equal to
                        ' Data.
                        chk.Value = StrLine
                        If chk.CheckInputItemMandatoryNumeric("") = 0 Then
                            Dim DispPositionFormat = cpp.GetDispPositionFormat(Axis)
                            Position = cpp.GetPositionDispValue2(Axis, Double.Parse(StrLine))
                            StrLine = Replace(Position.ToString(DispPositionFormat), ",", "")
                            getData.Clear()
                            getData.Append(StrLine & StrLabel)
                        End If
                    Else
                        ' Without a ";", the data is left as entered.
                        getData.Clear()
                        getData.Append(Data)
                    End If
                    cpp.Dispose()


                Case "ABS", "INC", "ABA", "ICA", "ABB", "ICB", _
                    "POS", "LNI", "CEN", "CWI", "CCW", "WTP"
                    Dim ComPort1 As New ComPort
                    Dim DispPositionFormat As String = ComPort1.GetDispPositionFormat(Axis)
                    ' Empty data gives an empty result; other data must parse as a Double, or the
                    ' Catch returns Data unchanged.
                    If Data = "" Then
                        getData.Clear()
                    Else
                        Position = ComPort1.GetPositionDispValue2(Axis, Double.Parse(Data))
                        Dim StrPosition As String = Replace(Position.ToString(DispPositionFormat), ",", "")
                        getData.Clear()
                        getData.Append(StrPosition)
                    End If
                    ComPort1.Dispose()

                Case Else
                    getData.Clear()
                    getData.Append(Data)
            End Select
        Catch ex As Exception

        Finally
            EditProgramGridDataField = getData.ToString()
        End Try
    End Function
    ''' <summary>
    ''' Maps an axis to its table and grid column names. Only "X" selects the X set; any other
    ''' value, including lowercase "x" or an empty string, gets the Y names.
    ''' </summary>
    Public Function GetTargetCol(ByVal Axis As String) As SharedEnum.TargetColString
        GetTargetCol = New SharedEnum.TargetColString
        If Axis = "X" Then
            GetTargetCol.LabelNo = SharedEnum.DgvColIndex.Label
            GetTargetCol.Cmd = "CmdX"
            GetTargetCol.Data = "DataX"
            GetTargetCol.Speed = "SpeedX"
            GetTargetCol.Timer = "TimerX"
            GetTargetCol.Endp = "EndX"
            GetTargetCol.Pulse = "DataPulseX"
        Else
            GetTargetCol.LabelNo = SharedEnum.DgvColIndex.LabelY
            GetTargetCol.Cmd = "CmdY"
            GetTargetCol.Data = "DataY"
            GetTargetCol.Speed = "SpeedY"
            GetTargetCol.Timer = "TimerY"
            GetTargetCol.Endp = "EndY"
            GetTargetCol.Pulse = "DataPulseY"

        End If

    End Function

#Region " IDisposable Support "
    ''' <summary>
    ''' Nothing is released here. The flag only records that disposal has run, and repeated calls
    ''' just set it again.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If


        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' このコードは、破棄可能パターンを正しく実装できるように、Visual Basic によって追加されました。
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードは上の Dispose(disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region
End Class
