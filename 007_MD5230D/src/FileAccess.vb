Imports System.Xml
Imports System.Xml.XPath
Imports System.IO
Imports System.Text

''' <summary>
''' This class reads and writes the operation settings XML and the program and configuration text
''' files. All values come from and go to Globals, and the class keeps no data of its own.
''' </summary>
Public Class FileAccess
    Implements IDisposable
    ''' <summary>
    ''' The constant names the class in the error messages of LoadOperationInformation,
    ''' LoadOperationInformationDetail and GetInitValue. The save methods build the name from
    ''' Me.GetType() instead, which gives the runtime type, so in a derived class only the save
    ''' messages would show the derived name.
    ''' </summary>
    Private Const ClassName As String = "FileAccess"

    ''' <summary>
    ''' オペレーション情報を読み込む
    ''' </summary>
    Public Sub LoadOperationInformation(ByVal FileName As String)

        ' The document and navigator exist only for this call. The file is read once here and
        ' nothing from it is kept after the method returns.
        Dim xPathDoc As XPathDocument
        Dim xPathNavi As XPathNavigator

        ' One Try covers the parse and all 25 lookups, so the first lookup that fails stops the
        ' rest and jumps straight to a Catch.
        Try
            ' XPathDocument parses the whole file here, so a missing or malformed file fails
            ' before any setting changes, and all settings keep their previous values.
            xPathDoc = New XPathDocument(FileName)
            ' The navigator starts at the document root, and every lookup below searches from
            ' there with "//". So the root element's name and the depth of the Ope elements make
            ' no difference to loading.
            xPathNavi = xPathDoc.CreateNavigator()

            ' Settings are assigned one at a time. A failure part way through leaves the earlier
            ' ones updated and the later ones unchanged.
            Globals.gOperationManagement.FileOpenFolder = LoadOperationInformationDetail(xPathNavi, "FileOpenFolder")
            ' Each key is looked up on its own against the whole document. The order of these
            ' assignments therefore has no effect on the values loaded, and an Id in the file that
            ' is not asked for here is ignored.
            Globals.gOperationManagement.HomeSearchAxisX = LoadOperationInformationDetail(xPathNavi, "HomeSearchAxisX")
            Globals.gOperationManagement.HomeSearchAxisY = LoadOperationInformationDetail(xPathNavi, "HomeSearchAxisY")
            Globals.gOperationManagement.SpeedPattern = LoadOperationInformationDetail(xPathNavi, "SpeedPattern")
            Globals.gOperationManagement.SpeedPatternCommand = LoadOperationInformationDetail(xPathNavi, "SpeedPatternCommand")
            Globals.gOperationManagement.SpeedPatternCommandY = LoadOperationInformationDetail(xPathNavi, "SpeedPatternCommandY")
            Globals.gOperationManagement.JogMode = LoadOperationInformationDetail(xPathNavi, "JogMode")
            Globals.gOperationManagement.JogTwirlAngle = LoadOperationInformationDetail(xPathNavi, "JogTwirlAngle")
            Globals.gOperationManagement.PresetValueX = LoadOperationInformationDetail(xPathNavi, "PresetValueX")
            Globals.gOperationManagement.PresetValueY = LoadOperationInformationDetail(xPathNavi, "PresetValueY")
            Globals.gOperationManagement.Speed5ValueX = LoadOperationInformationDetail(xPathNavi, "Speed5ValueX")
            Globals.gOperationManagement.Speed5ValueY = LoadOperationInformationDetail(xPathNavi, "Speed5ValueY")
            Globals.gOperationManagement.Speed5RateX = LoadOperationInformationDetail(xPathNavi, "Speed5RateX")
            Globals.gOperationManagement.Speed5RateY = LoadOperationInformationDetail(xPathNavi, "Speed5RateY")
            Globals.gOperationManagement.SplitPulse = LoadOperationInformationDetail(xPathNavi, "SplitPulse")
            Globals.gOperationManagement.SplitPulseY = LoadOperationInformationDetail(xPathNavi, "SplitPulseY")

            ' These nine keys take the same lookup-then-default path as the sixteen above. The
            ' save method writes the keys in the same two groups.
            Globals.gOperationManagement.DispEncoderScale = LoadOperationInformationDetail(xPathNavi, "DispEncoderScale")
            Globals.gOperationManagement.PositionUnit = LoadOperationInformationDetail(xPathNavi, "PositionUnit")
            Globals.gOperationManagement.PositionUnitY = LoadOperationInformationDetail(xPathNavi, "PositionUnitY")
            Globals.gOperationManagement.PulseScalePitchX = LoadOperationInformationDetail(xPathNavi, "PulseScalePitchX")
            Globals.gOperationManagement.PulseScalePitchY = LoadOperationInformationDetail(xPathNavi, "PulseScalePitchY")
            Globals.gOperationManagement.EncoderScaleCountX = LoadOperationInformationDetail(xPathNavi, "EncoderScaleCountX")
            Globals.gOperationManagement.EncoderScaleCountY = LoadOperationInformationDetail(xPathNavi, "EncoderScaleCountY")
            Globals.gOperationManagement.JogInvertX = LoadOperationInformationDetail(xPathNavi, "JogInvertX")
            Globals.gOperationManagement.JogInvertY = LoadOperationInformationDetail(xPathNavi, "JogInvertY")


        Catch ex As XmlException
            ' Errors are shown and not rethrown, so the caller carries on with whatever values the
            ' settings hold.
            MessageBox.Show(ex.Message & vbCrLf & ClassName & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
        Catch ex As Exception
            ' A malformed file raises XmlException and goes to the first Catch, which only shows a
            ' message. A missing file or a failing lookup ends up here instead and is also written
            ' to the console. Both messages end with "FileAccess::LoadOperationInformation".
            Console.WriteLine(ex.Message & " " & ClassName & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
            MessageBox.Show(ex.Message & vbCrLf & ClassName & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
        End Try

    End Sub

    ''' <summary>
    ''' This returns the text of the Ope element whose Id equals GetValue, or the GetInitValue
    ''' default when that element is missing or empty. GetValue is placed inside single quotes in
    ''' the XPath expression, so it must not itself contain a quote.
    ''' </summary>
    Public Function LoadOperationInformationDetail(ByVal xNavi As XPathNavigator, ByVal GetValue As String) As String

        Dim Node As XPathNodeIterator
        ' Because the result starts as "", the Finally block assigns "" when Evaluate throws. The
        ' caller never receives that value, because the exception is rethrown.
        Dim ReturnValue As String = ""

        Try
            ' For GetValue "JogMode" the expression is //Ope[@Id='JogMode'], which matches Ope
            ' elements at any depth whose Id attribute is exactly that text. A node-set expression
            ' makes Evaluate return an XPathNodeIterator, so the cast holds.
            Node = CType(xNavi.Evaluate("//Ope[@Id='" & GetValue & "']"), XPathNodeIterator)
            ' GetInnerXml walks the matches, so an Id with no element gives "" here and then falls
            ' into the default below.
            ReturnValue = GetInnerXml(Node)

            ' An element stored with empty text also gets the default, so an empty setting never
            ' survives a save and load.
            If ReturnValue = "" Then
                ' Example: a file with no PresetValueX element, or with <Ope Id="PresetValueX" />,
                ' gives "10000" from GetInitValue. A value made only of spaces is not "", so it is
                ' returned as it stands.
                ReturnValue = GetInitValue(GetValue)
            End If
        Catch ex As Exception
            ' The message goes to the console, and Throw passes the same exception up with its
            ' stack trace. LoadOperationInformation catches it, so a failing key stops the loading
            ' of every later key.
            Console.WriteLine(ex.Message & " " & ClassName & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
            Throw
        Finally
            ' This Finally assignment does not stop the rethrow above, so the caller still sees
            ' the exception.
            LoadOperationInformationDetail = ReturnValue
        End Try

    End Function

    ''' <summary>
    ''' This gives the default text for each setting key, and an unknown key gives "". Every key
    ''' LoadOperationInformation reads needs a case here, or a missing element loads as "".
    ''' </summary>
    Public Function GetInitValue(ByVal GetValue As String) As String

        Dim ReturnValue As String = ""

        Try
            ' Only an exact match of the key text selects a Case. Several keys share each
            ' multi-key Case, so giving one of them its own default means moving it into a Case of
            ' its own.
            Select Case GetValue
                ' Both keys get the Documents path of the user running the program at the time of
                ' the call, not a fixed folder.
                Case "FileOpenFolder", "FileSaveFolder"
                    ' Personal is the user's Documents folder.
                    ReturnValue = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                ' The two home search keys have different defaults, so a file missing both loads X
                ' as "1" and Y as "0".
                Case "HomeSearchAxisX"
                    ReturnValue = "1"
                Case "HomeSearchAxisY"
                    ReturnValue = "0"
                ' The three speed pattern keys share "1", while SplitPulse and SplitPulseY further
                ' down share "0".
                Case "SpeedPattern", "SpeedPatternCommand", "SpeedPatternCommandY"
                    ReturnValue = "1"
                Case "SplitPulse", "SplitPulseY"
                    ReturnValue = "0"
                Case "JogMode"
                    ReturnValue = "1"
                Case "JogTwirlAngle"
                    ReturnValue = "0"
                ' The preset defaults are the same text as the PulseScalePitch defaults below, but
                ' they sit in separate Cases, so changing one leaves the other unchanged.
                Case "PresetValueX", "PresetValueY"
                    ReturnValue = "10000"
                Case "Speed5ValueX", "Speed5ValueY"
                    ReturnValue = "1"
                ' DispEncoderScale sits with the two Speed5Rate keys only because all three
                ' default to "0".
                Case "DispEncoderScale", "Speed5RateX", "Speed5RateY"
                    ReturnValue = "0"
                ' Both position unit keys default to the text "pulse" rather than a number.
                Case "PositionUnit", "PositionUnitY"
                    ReturnValue = "pulse"
                Case "PulseScalePitchX", "PulseScalePitchY"
                    ReturnValue = "10000"
                Case "EncoderScaleCountX", "EncoderScaleCountY"
                    ReturnValue = "500"
                ' "False" is in the form that Boolean.ToString produces, so Boolean.Parse accepts
                ' this default.
                Case "JogInvertX", "JogInvertY"
                    ReturnValue = "False"
            End Select
        Catch ex As Exception
            ' The error is logged and rethrown as in the other lookup methods.
            ' LoadOperationInformationDetail then rethrows it again to LoadOperationInformation.
            Console.WriteLine(ex.Message & " " & ClassName & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
            Throw
        Finally
            ' Assigning to the function name in Finally sets the result on a normal exit. When an
            ' exception occurs, the rethrow takes precedence and no result is returned.
            GetInitValue = ReturnValue
        End Try

    End Function

    ''' <summary>
    ''' When several elements match, the last one wins, and with none the result is "". Value
    ''' returns the unescaped text, so text that WriteString stored with &amp;, &lt; or &gt; comes
    ''' back as it was saved.
    ''' </summary>
    Public Function GetInnerXml(ByVal ite As XPathNodeIterator) As String
        ' Assigning to the function name sets the return value without leaving the function, so
        ' the loop can overwrite it once for each match.
        GetInnerXml = ""
        ' MoveNext consumes the iterator. After this call it sits at its end and cannot be walked
        ' again.
        While ite.MoveNext()
            ' For an element, Value joins the text of all its descendants. An Ope element that
            ' held child elements would therefore return their text run together.
            GetInnerXml = ite.Current.Value
        End While
    End Function


    ''' <summary>
    ''' オペレーション情報をファイルに書き込む
    ''' </summary>
    Public Sub FileSaveOperation()

        Dim OperationDir As String
        Dim UnitId As String
        Dim FileName As String

        Try
            ' Any mode other than AnAxis uses the OperationMD52 folder.
            If Globals.gExecMode = SharedEnum.ExecMode.AnAxis Then
                ' ApplicationData is the current user's roaming application data folder. The
                ' subfolder depends only on gExecMode at save time, so the same unit saves to
                ' different files in the two modes.
                OperationDir = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sample Devices\OperationMD51\"
            Else
                ' Example: a mode other than AnAxis with unit id "3" gives ...\Sample
                ' Devices\OperationMD52\id3.xml under that folder.
                OperationDir = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sample Devices\OperationMD52\"
            End If

            ' The empty Then branch does nothing when the folder already exists. CreateDirectory
            ' builds every missing level of the path, including "Sample Devices".
            If (Directory.Exists(OperationDir)) Then
            Else
                Directory.CreateDirectory(OperationDir)
            End If
            ' GetUnitIdFromIndex is called through the ComPort class name, so it needs no ComPort
            ' instance. The index comes from Globals.gUnitIndex as it stands at the moment of
            ' saving.
            UnitId = ComPort.GetUnitIdFromIndex(Globals.gUnitIndex)
            ' There is one file per unit, e.g. unit id "3" gives "id3.xml" in that folder.
            FileName = OperationDir & "id" & UnitId & ".xml"
            ' SaveOperationInformation rethrows its errors, and they land in the Catch below. A
            ' failed save therefore shows a message box, and the settings in memory stay as they
            ' were.
            SaveOperationInformation(FileName)
        Catch ex As Exception
            ' The method name in both messages is "FileSaveOperation", even when the failure
            ' happened inside SaveOperationInformation.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name() & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
            ' Errors are reported here and not passed on to the caller.
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name() & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name(), Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the 25 operation settings from Globals.gOperationManagement to FileName as indented
    ''' XML. FileSaveOperation builds the path and handles the errors this method rethrows, and
    ''' LoadOperationInformation reads the same layout back by Id.
    ''' </summary>
    Public Sub SaveOperationInformation(ByVal FileName As String)

        ' Indent puts each Ope element on its own line. Inside a text-only element no whitespace
        ' is added, so a saved "1" reads back as "1".
        Dim xmlSet As New XmlWriterSettings
        Dim strBuilder As New StringBuilder

        Try
            xmlSet.Indent = True

            ' XmlWriter.Create replaces an existing file. The element order need not match the
            ' load order, because loading looks up each Id by XPath. A new setting must be added
            ' here, to LoadOperationInformation and to GetInitValue.
            Using xw As XmlWriter = XmlWriter.Create(FileName, xmlSet)
                ' The root is named ROOT, but loading never checks that name, because it searches
                ' for //Ope anywhere.
                xw.WriteStartElement("ROOT")
                ' Each call below writes one element. Example: JogMode "1" gives <Ope
                ' Id="JogMode">1</Ope>, and a folder path containing "&" is stored as "&amp;" and
                ' read back as "&".
                SaveOperationImformationDetail(xw, "FileOpenFolder", Globals.gOperationManagement.FileOpenFolder)
                SaveOperationImformationDetail(xw, "HomeSearchAxisX", Globals.gOperationManagement.HomeSearchAxisX)
                SaveOperationImformationDetail(xw, "HomeSearchAxisY", Globals.gOperationManagement.HomeSearchAxisY)
                SaveOperationImformationDetail(xw, "SpeedPattern", Globals.gOperationManagement.SpeedPattern)
                SaveOperationImformationDetail(xw, "SpeedPatternCommand", Globals.gOperationManagement.SpeedPatternCommand)
                SaveOperationImformationDetail(xw, "SpeedPatternCommandY", Globals.gOperationManagement.SpeedPatternCommandY)
                SaveOperationImformationDetail(xw, "JogMode", Globals.gOperationManagement.JogMode)
                SaveOperationImformationDetail(xw, "JogTwirlAngle", Globals.gOperationManagement.JogTwirlAngle)
                SaveOperationImformationDetail(xw, "PresetValueX", Globals.gOperationManagement.PresetValueX)
                SaveOperationImformationDetail(xw, "PresetValueY", Globals.gOperationManagement.PresetValueY)
                SaveOperationImformationDetail(xw, "Speed5ValueX", Globals.gOperationManagement.Speed5ValueX)
                SaveOperationImformationDetail(xw, "Speed5ValueY", Globals.gOperationManagement.Speed5ValueY)
                SaveOperationImformationDetail(xw, "Speed5RateX", Globals.gOperationManagement.Speed5RateX)
                SaveOperationImformationDetail(xw, "Speed5RateY", Globals.gOperationManagement.Speed5RateY)
                SaveOperationImformationDetail(xw, "SplitPulse", Globals.gOperationManagement.SplitPulse)
                SaveOperationImformationDetail(xw, "SplitPulseY", Globals.gOperationManagement.SplitPulseY)

                ' The second group follows the first, as in LoadOperationInformation. Any change
                ' to a key's spelling must be made in all three places, or that setting loads its
                ' default.
                SaveOperationImformationDetail(xw, "DispEncoderScale", Globals.gOperationManagement.DispEncoderScale)
                SaveOperationImformationDetail(xw, "PositionUnit", Globals.gOperationManagement.PositionUnit)
                SaveOperationImformationDetail(xw, "PositionUnitY", Globals.gOperationManagement.PositionUnitY)
                SaveOperationImformationDetail(xw, "PulseScalePitchX", Globals.gOperationManagement.PulseScalePitchX)
                SaveOperationImformationDetail(xw, "PulseScalePitchY", Globals.gOperationManagement.PulseScalePitchY)
                SaveOperationImformationDetail(xw, "EncoderScaleCountX", Globals.gOperationManagement.EncoderScaleCountX)
                SaveOperationImformationDetail(xw, "EncoderScaleCountY", Globals.gOperationManagement.EncoderScaleCountY)
                SaveOperationImformationDetail(xw, "JogInvertX", Globals.gOperationManagement.JogInvertX)
                SaveOperationImformationDetail(xw, "JogInvertY", Globals.gOperationManagement.JogInvertY)


                ' WriteEndElement closes ROOT, and Close then flushes the writer to the file. End
                ' Using disposes the writer afterwards, and also when a write throws, so the file
                ' is released on both paths.
                xw.WriteEndElement()
                xw.Close()
            End Using
        Catch ex As Exception
            ' The error is logged under "SaveOperationInformation" and passed up to
            ' FileSaveOperation, which shows it to the user.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name() & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' This writes one Ope element per setting, and WriteString escapes the text. An empty value is
    ''' saved as an element without text, which loads back as the default.
    ''' </summary>
    Public Sub SaveOperationImformationDetail(ByVal xw As XmlWriter, ByVal Id As String, ByVal Value As String)

        ' The Id attribute is the only thing LoadOperationInformationDetail matches on, so Ids
        ' must stay unique for a value to load as saved.
        xw.WriteStartElement("Ope")
        xw.WriteAttributeString("Id", Id)
        ' An empty string or Nothing writes no text, so WriteEndElement then closes the element in
        ' the short form <Ope Id="..." />.
        xw.WriteString(Value)
        xw.WriteEndElement()

    End Sub

    ''' <summary>
    ''' プログラムファイルを保存する
    ''' </summary>
    Public Sub SaveProgramFile(ByVal FileName As String, ByVal dgv As DataGridView, ByVal EndLine As Integer)

        ' OutStr holds the output for one cell. It is rebuilt for each column and written at once,
        ' so a row is assembled directly in the stream, not in memory.
        Dim OutStr As String
        ' MemLine carries the last remembered label across rows. It starts as "" and is never
        ' reset inside the loop, so a label applies to all later blank rows until another label
        ' replaces it.
        Dim MemLine As String = ""
        Dim curValue As String
        Dim curCommand As String
        Dim HitIndex As Integer
        Dim AfterSemicolon As String
        Dim workStr As String
        ' Port is used in this method only to call GetPositionPulseValue for DATA conversion, with
        ' axis "X".
        Dim Port As New ComPort
        ' CheckItem checks one value at a time. Each check sets Value first and then calls
        ' CheckInputItemMandatoryNumeric, so those two steps must stay in that order.
        Dim CheckItem As New CheckItem

        ' All five text writers in this class use Shift_JIS, so a file built by several of them
        ' appending in turn has one encoding throughout.
        Dim sjisEnc As Encoding = Encoding.GetEncoding("shift_jis")
        ' The file is opened for appending, so this section follows whatever the file already
        ' holds. Of the writers here, only SaveConfigurationFile and SaveConfigurationFileY start
        ' the file afresh. Text is written in Shift_JIS, and the encoder replaces characters that
        ' encoding lacks.
        Dim sw As New System.IO.StreamWriter(FileName, True, sjisEnc)

        ' The StreamWriter is created before this Try, so a failure to open the file is not caught
        ' here. It reaches the caller without the console log.
        Try
            ' The header line stands in for column names. "[Program]" sits where the label goes,
            ' followed by the five X field names, so the header has the same six fields as each
            ' row.
            sw.Write("[Program],CMD,DATA,SPEED,TIMER,ENDP")
            sw.Write(vbCrLf)

            ' EndLine -1 means there are no program rows, so only the header line is written.
            If EndLine = -1 Then
                ' Closing here flushes the header before the method returns. The Catch below is
                ' not reached on this path.
                sw.Close()
                Return
            End If

            ' Example: with EndLine 2, rows 0, 1 and 2 are written and then the loop stops. If
            ' EndLine is at or past the last row, every row is written, and with no rows at all
            ' only the header appears.
            For Row As Integer = 0 To dgv.Rows.Count - 1

                ' DataGridView.Item takes the column first and the row second. The loop runs from
                ' the label column up to DataPulseX, and reaching DataPulseX only ends the loop.
                For Column As Integer = SharedEnum.DgvColIndex.Label To SharedEnum.DgvColIndex.DataPulseX

                    OutStr = ""
                    ' The cell's Object value becomes a String here. A cell holding Nothing leaves
                    ' curValue as Nothing, which the label and PJP tests below treat like "".
                    curValue = dgv.Item(Column, Row).Value

                    ' Column 0 holds the line label. An empty cell repeats the last remembered
                    ' label, and only labels not starting with "J" are remembered. Rows before any
                    ' label get an empty label. Nothing compares equal to "" in VB, so a cell left
                    ' as Nothing takes the empty path. Example: labels "1", "", "J5", "" are
                    ' written as "1", "1", "J5", "1".
                    If Column = SharedEnum.DgvColIndex.Label Then
                        If Not curValue = "" Then
                            OutStr = curValue
                        ElseIf curValue = "" Then
                            OutStr = MemLine '前行に指定し値をはき直す
                        End If
                        ' AndAlso stops before Substring when the label is empty, so Substring is
                        ' only called on a label of at least one character.
                        If Not curValue = "" AndAlso Not curValue.Substring(0, 1) = "J" Then
                            MemLine = curValue '行指定がブランクまたはの行は無視
                        End If
                    ElseIf Column = SharedEnum.DgvColIndex.DataX Then

                        ' The conversion rule depends on the command in the CmdX cell of the same
                        ' row, so the same DATA text can be written converted or as entered.
                        curCommand = dgv.Item("CmdX", Row).Value
                        ' The command is looked up by the column name "CmdX", which ties this code
                        ' to that column. A Nothing command, like any command not listed, takes
                        ' Case Else, and the DATA text is written as entered.
                        Select Case curCommand
                            Case "ABS", "INC", "ABA", "ABB", "ICB", "ICA", _
                                    "POS", "LNI", "CEN", "CCW", "CWI", "WTP"

                                ' For position commands, a numeric value is normalized by
                                ' Double.Parse and ToString before conversion for axis X. Under a
                                ' culture with "." as decimal separator, "0010.50" becomes "10.5".
                                ' Text that fails the check is written as entered.
                                CheckItem.Value = curValue
                                ' Double.Parse runs only after this check passes, so text that
                                ' fails the check never reaches it.
                                If CheckItem.CheckInputItemMandatoryNumeric("") = SharedEnum.InputStatus.Ok Then
                                    ' The text returned by GetPositionPulseValue goes into the
                                    ' file in place of the cell text. The grid cell itself is
                                    ' never assigned here.
                                    OutStr = Port.GetPositionPulseValue("X", Double.Parse(curValue).ToString())
                                Else
                                    OutStr = curValue
                                End If
                                '適切なデータが入っていない場合は書き込まない
                            Case "PJP"
                                ' An empty or Nothing PJP value writes an empty DATA field, and no
                                ' conversion is tried.
                                If Not curValue = "" Then
                                    ' PJP data is split at the first ";". Only the part before it
                                    ' is converted, and the rest from ";" on is appended
                                    ' unchanged. Example: "12.5;3" becomes the converted 12.5
                                    ' followed by ";3". Without a ";" the text is kept as entered.
                                    HitIndex = curValue.IndexOf(";")
                                    If Not HitIndex = -1 Then
                                        ' If the part before ";" is not numeric, Double.Parse
                                        ' throws, which ends the whole save through the Catch
                                        ' below and reaches the caller.
                                        workStr = Port.GetPositionPulseValue("X", Double.Parse(curValue.Substring(0, HitIndex)).ToString())
                                        ' Substring(HitIndex) starts at the ";" itself, so the
                                        ' separator stays in the output. Example: "12.5;3" gives
                                        ' AfterSemicolon ";3", and any later ";" is kept as part
                                        ' of it.
                                        AfterSemicolon = curValue.Substring(HitIndex)
                                        CheckItem.Value = workStr
                                        ' The check runs on the converted text, not on the input.
                                        ' If it fails, OutStr stays "" and the DATA field is
                                        ' written empty.
                                        If CheckItem.CheckInputItemMandatoryNumeric("") = SharedEnum.InputStatus.Ok Then
                                            OutStr = workStr & AfterSemicolon
                                        End If
                                    Else
                                        OutStr = curValue  ' ";"がなかった場合はそのまま保存
                                    End If
                                Else
                                    OutStr = ""
                                End If
                            Case Else
                                ' Commands outside both lists, and rows with no command, keep
                                ' their DATA text unconverted and unchecked.
                                OutStr = curValue
                        End Select
                    ElseIf Column = SharedEnum.DgvColIndex.DataPulseX Then
                        ' DataPulseX ends the row before anything is written for it, so that
                        ' column and any column after it are left out of the X section.
                        Exit For
                    Else
                        ' Fields other than the label and DATA are written as their cell text,
                        ' with no conversion or check.
                        OutStr = curValue
                    End If
                    ' The comma limit comes from the grid's total column count, not from the last
                    ' column written. With 14 columns the limit is 12, so all six X fields 0 to 5
                    ' get a comma and every X row ends with one, e.g. "1,ABS,100,2,0,0,".
                    If Column < dgv.Columns.Count - 2 Then
                        OutStr = OutStr & ","
                    End If
                    ' Each field and its comma go straight to the stream, so rows written before
                    ' an exception stay in the file.
                    sw.Write(OutStr)
                Next Column

                sw.Write(vbCrLf)
                'ENDの部分は無視する
                If EndLine = Row Then
                    ' This check comes after the line break, so the EndLine row is written in full
                    ' before the loop stops.
                    Exit For
                End If
            Next Row

            ' Close flushes the buffered Shift_JIS text and releases the file for the next writer
            ' that appends to it.
            sw.Close()
        Catch ex As Exception
            ' Closing in the Catch releases the file before the rethrow. The header and any rows
            ' already written stay in it, leaving a partial section.
            sw.Close()
            Console.WriteLine(ex.Message & " " & Me.GetType.Name() & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
            ' Throw passes on the original exception. For example, the caller sees the
            ' FormatException raised by a non-numeric PJP value before ";".
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 設定ファイルを保存する
    ''' </summary>
    Public Sub SaveConfigurationFile(ByVal FileName As String)

        ' This writes the X axis parameters as "key,value" lines under "[Configuration]" in
        ' Shift_JIS and replaces any existing file.
        Try
            Dim OutStr As String
            Dim AddStr As String
            Dim sjisEnc As Encoding = Encoding.GetEncoding("shift_jis")
            Dim sw As New System.IO.StreamWriter(FileName, False, sjisEnc)
            OutStr = ""
            AddStr = ""

            ' The section header comes first, followed by one "key,value" line per setting, with
            ' no spaces around the comma.
            sw.Write("[Configuration]")
            sw.Write(vbCrLf)

            ' Each value is written with its own ToString, so its text form depends on the type
            ' Globals declares for it. Example: a value of 8 gives the line "RunCurrentX,8".
            sw.Write("RunCurrentX," & Globals.ModRunCurrentX.ToString())
            sw.Write(vbCrLf)
            sw.Write("RestCurrentX," & Globals.ModRestCurrentX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepResolutionX," & Globals.ModStepResolutionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AutoCurrentReductionX," & Globals.ModAutoCurrentReductionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("HardwareLimitStopModeX," & Globals.ModHardwareLimitStopModeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("HardwareLimitActiveLevelX," & Globals.ModHardwareLimitActiveLevelX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitEnableX," & Globals.ModSoftwareLimitEnableX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitStopModeX," & Globals.ModSoftwareLimitStopModeX.ToString())
            sw.Write(vbCrLf)
            ' The key text and the member name differ here. The key is written as it stands, and
            ' the value comes from ModEndPulseX.
            sw.Write("EndPulseEanbleX," & Globals.ModEndPulseX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PowerOnHomeSearchStartX," & Globals.ModPowerOnHomeSearchStartX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PowerOnProgramStartX," & Globals.ModPowerOnProgramStartX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepOutDetectionX," & Globals.ModStepOutDetectionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepOutDetectingTimingX," & Globals.ModStepOutDetectingTimingX.ToString())
            sw.Write(vbCrLf)
            'PrmPostTimer1X
            sw.Write("PostTimer1X," & Globals.PrmPostTimer1X.ToString())
            sw.Write(vbCrLf)
            sw.Write("PostTimer2X," & Globals.PrmPostTimer2X.ToString())
            sw.Write(vbCrLf)
            sw.Write("PostTimer3X," & Globals.PrmPostTimer3X.ToString())
            sw.Write(vbCrLf)
            sw.Write("HomeSearchOffsetX," & Globals.PrmHomeSearchOffsetX.ToString())
            sw.Write(vbCrLf)
            sw.Write("HomeSearchLowSpeedX," & Globals.PrmHomeSearchLowSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitPlusX," & Globals.PrmSoftwareLimitPlusX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitMinusX," & Globals.PrmSoftwareLimitMinusX.ToString())
            sw.Write(vbCrLf)
            sw.Write("EndPulseWidthX," & Globals.PrmEndPulseWidthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseScaleNumerationX," & Globals.PrmPulseScaleNumerationX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseScaleDenominationX," & Globals.PrmPulseScaleDenominationX.ToString())
            sw.Write(vbCrLf)
            sw.Write("EncoderScaleNumerationX," & Globals.PrmEncoderScaleNumerationX.ToString())
            sw.Write(vbCrLf)
            sw.Write("EncoderScaleDenominationX," & Globals.PrmEncoderScaleDenominationX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepOutDifferentialX," & Globals.PrmStepOutDifferentialX.ToString())
            sw.Write(vbCrLf)
            ' The key is SensorSignalX, while the value comes from HomSenserSignalX.
            sw.Write("SensorSignalX," & Globals.HomSenserSignalX.ToString())
            sw.Write(vbCrLf)
            sw.Write("HomeSignalLevelX," & Globals.HomHomeSignalLevelX.ToString())
            sw.Write(vbCrLf)
            sw.Write("ZSignalLevelX," & Globals.HomZSignalLevelX.ToString())
            sw.Write(vbCrLf)
            ' The homing steps are written as Enable and Direction pairs for steps 1 to 3, while
            ' step 4 has an Enable key only.
            sw.Write("Step1EnableX," & Globals.HomStep1EnableX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step1DirectionX," & Globals.HomStep1DirectionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step2EnableX," & Globals.HomStep2EnableX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step2DirectionX," & Globals.HomStep2DirectionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step3EnableX," & Globals.HomStep3EnableX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step3DirectionX," & Globals.HomStep3DirectionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step4EnableX," & Globals.HomStep4EnableX.ToString())
            sw.Write(vbCrLf)
            ' PositionClearX ends the homing group with no blank line, so Mode1X follows it
            ' directly.
            sw.Write("PositionClearX," & Globals.HomPositionClearX.ToString())
            sw.Write(vbCrLf)

            '走行情報ファイル
            sw.Write("Mode1X," & Globals.Dsd1ModeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed1X," & Globals.Dsd1StartSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed1X," & Globals.Dsd1DriveSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime1X," & Globals.Dsd1AccelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime1X," & Globals.Dsd1DecelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate1X," & Globals.Dsd1AccelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate1X," & Globals.Dsd1DecelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease1X," & Globals.Dsd1AccelerationIncreaseX.ToString())

            ' The AccelerationIncrease line has no break of its own. These two breaks end it and
            ' add an empty line, so the four speed groups are separated like
            ' "AccelerationIncrease1X,5", "", "Mode2X,...".
            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            ' Group 2 repeats group 1's keys with the number 2 and takes its values from the Dsd2
            ' members. Groups 3 and 4 follow the same pattern.
            sw.Write("Mode2X," & Globals.Dsd2ModeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed2X," & Globals.Dsd2StartSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed2X," & Globals.Dsd2DriveSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime2X," & Globals.Dsd2AccelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime2X," & Globals.Dsd2DecelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate2X," & Globals.Dsd2AccelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate2X," & Globals.Dsd2DecelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease2X," & Globals.Dsd2AccelerationIncreaseX.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            sw.Write("Mode3X," & Globals.Dsd3ModeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed3X," & Globals.Dsd3StartSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed3X," & Globals.Dsd3DriveSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime3X," & Globals.Dsd3AccelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime3X," & Globals.Dsd3DecelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate3X," & Globals.Dsd3AccelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate3X," & Globals.Dsd3DecelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease3X," & Globals.Dsd3AccelerationIncreaseX.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            sw.Write("Mode4X," & Globals.Dsd4ModeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed4X," & Globals.Dsd4StartSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed4X," & Globals.Dsd4DriveSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime4X," & Globals.Dsd4AccelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime4X," & Globals.Dsd4DecelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate4X," & Globals.Dsd4AccelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate4X," & Globals.Dsd4DecelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease4X," & Globals.Dsd4AccelerationIncreaseX.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            '速度パターン情報ファイル
            sw.Write("SplitLength1X," & Globals.Spd1SplitLengthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth1X," & Globals.Spd1PulseWidthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount1X," & Globals.Spd1PulseCountX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SplitLength2X," & Globals.Spd2SplitLengthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth2X," & Globals.Spd2PulseWidthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount2X," & Globals.Spd2PulseCountX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SplitLength3X," & Globals.Spd3SplitLengthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth3X," & Globals.Spd3PulseWidthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount3X," & Globals.Spd3PulseCountX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SplitLength4X," & Globals.Spd4SplitLengthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth4X," & Globals.Spd4PulseWidthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount4X," & Globals.Spd4PulseCountX.ToString())
            sw.Write(vbCrLf)

            ' This extra break leaves an empty line after the last entry of the section.
            sw.Write(vbCrLf)

            ' Close flushes the whole section to the file, which is then available to writers that
            ' append after it.
            sw.Close()

        Catch ex As Exception
            ' The error is logged under "SaveConfigurationFile" and rethrown, as in the other
            ' writers.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name() & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' プログラムファイルを保存する
    ''' </summary>
    Public Sub SaveProgramFileY(ByVal FileName As String, ByVal dgv As DataGridView, ByVal EndLine As Integer)

        ' The locals and steps mirror SaveProgramFile. Only the header, the column range, the
        ' command column, the axis letter and the closing empty line differ.
        Dim OutStr As String
        Dim MemLine As String = ""
        Dim curValue As String
        Dim curCommand As String
        Dim HitIndex As Integer
        Dim AfterSemicolon As String
        Dim workStr As String
        Dim Port As New ComPort
        Dim CheckItem As New CheckItem

        Dim sjisEnc As Encoding = Encoding.GetEncoding("shift_jis")
        ' This opens for appending like the X program, so the Y section lands after anything
        ' already in the file, such as the X program.
        Dim sw As New System.IO.StreamWriter(FileName, True, sjisEnc)

        ' As with the X program, the writer opens before the Try, so a failure to open reaches the
        ' caller without being logged.
        Try
            ' "[ProgramY]" marks the Y section, and its field names match those of the X header.
            sw.Write("[ProgramY],CMD,DATA,SPEED,TIMER,ENDP")
            sw.Write(vbCrLf)

            If EndLine = -1 Then
                sw.Close()
                Return
            End If


            ' MemLine starts as "" for the Y section. A Y row before the first Y label therefore
            ' gets an empty label, even when the X section had labels.
            For Row As Integer = 0 To dgv.Rows.Count - 1

                ' Columns 7 to 13 hold the Y program in the same layout as X columns 0 to 6.
                ' Column 7 is the label, 9 is DATA, and 13 is read but not written.
                For Column As Integer = SharedEnum.DgvColIndex.LabelY To SharedEnum.DgvColIndex.DataPulseY

                    OutStr = ""
                    curValue = dgv.Item(Column, Row).Value

                    ' Labels in LabelY follow the same rule as X: a blank cell repeats the last
                    ' label that does not start with "J".
                    If Column = SharedEnum.DgvColIndex.LabelY Then
                        If Not curValue = "" Then
                            OutStr = curValue
                        ElseIf curValue = "" Then
                            OutStr = MemLine '前行に指定し値をはき直す
                        End If
                        If Not curValue = "" AndAlso Not curValue.Substring(0, 1) = "J" Then
                            MemLine = curValue '行指定がブランクまたはの行は無視
                        End If
                    ElseIf Column = SharedEnum.DgvColIndex.DataY Then

                        ' The command comes from the column named "CmdY", so one row can convert
                        ' its X and Y DATA under different commands.
                        curCommand = dgv.Item("CmdY", Row).Value
                        Select Case curCommand
                            Case "ABS", "INC", "ABA", "ABB", "ICB", "ICA", _
                                    "POS", "LNI", "CEN", "CCW", "CWI", "WTP"

                                CheckItem.Value = curValue
                                If CheckItem.CheckInputItemMandatoryNumeric("") = SharedEnum.InputStatus.Ok Then
                                    ' Passing axis "Y" to GetPositionPulseValue means the same
                                    ' number can convert differently here than in the X section.
                                    OutStr = Port.GetPositionPulseValue("Y", Double.Parse(curValue).ToString())
                                Else
                                    OutStr = curValue
                                End If
                                '適切なデータが入っていない場合は書き込まない
                            Case "PJP"
                                If Not curValue = "" Then
                                    HitIndex = curValue.IndexOf(";")
                                    If Not HitIndex = -1 Then
                                        ' This is the same split at the first ";" as in the X
                                        ' program, but converted for axis Y.
                                        workStr = Port.GetPositionPulseValue("Y", Double.Parse(curValue.Substring(0, HitIndex)).ToString())
                                        AfterSemicolon = curValue.Substring(HitIndex)
                                        CheckItem.Value = workStr
                                        ' As in X, the converted text is what gets checked, and a
                                        ' failed check leaves the Y DATA field empty.
                                        If CheckItem.CheckInputItemMandatoryNumeric("") = SharedEnum.InputStatus.Ok Then
                                            OutStr = workStr & AfterSemicolon
                                        End If
                                    Else
                                        OutStr = curValue  ' ";"がなかった場合はそのまま保存
                                    End If
                                Else
                                    OutStr = ""
                                End If
                            Case Else
                                OutStr = curValue
                        End Select
                    ElseIf Column = SharedEnum.DgvColIndex.DataPulseY Then
                        ' DataPulseY ends the row without being written, just as DataPulseX does
                        ' for X.
                        Exit For
                    Else
                        OutStr = curValue
                    End If
                    ' This uses the same limit as SaveProgramFile. With 14 columns it is 12, so Y
                    ' columns 7 to 11 get a comma and column 12, the last one written, does not,
                    ' e.g. "1,ABS,100,2,0,0".
                    If Column < dgv.Columns.Count - 2 Then
                        OutStr = OutStr & ","
                    End If
                    sw.Write(OutStr)
                Next Column

                sw.Write(vbCrLf)
                'ENDの部分は無視する
                If EndLine = Row Then
                    ' The same EndLine rule as X applies here: the EndLine row is written, and
                    ' then the loop stops.
                    Exit For
                End If
            Next Row

            ' Only the Y program ends with an empty line after its rows. With EndLine -1 the early
            ' return above skips it.
            sw.Write(vbCrLf)
            ' Close flushes the Y section, including its closing empty line.
            sw.Close()

        Catch ex As Exception
            ' On failure the file is released before the rethrow, and whatever part of the Y
            ' section was already written stays in it.
            sw.Close()
            Console.WriteLine(ex.Message & " " & Me.GetType.Name() & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 設定ファイルを保存する
    ''' </summary>
    Public Sub SaveConfigurationFileX(ByVal FileName As String)

        ' The content and header are the same as in SaveConfigurationFile. Only the file mode
        ' differs.
        Try
            Dim OutStr As String
            Dim AddStr As String
            Dim sjisEnc As Encoding = Encoding.GetEncoding("shift_jis")
            ' Unlike SaveConfigurationFile and SaveConfigurationFileY, this opens for appending.
            ' The section is added after the file's current content, so any call that truncates
            ' the file has to run before this one.
            Dim sw As New System.IO.StreamWriter(FileName, True, sjisEnc)
            OutStr = ""
            AddStr = ""

            ' The header is "[Configuration]", the same one SaveConfigurationFile writes, not a
            ' separate X header.
            sw.Write("[Configuration]")
            sw.Write(vbCrLf)

            ' The keys, members and order here match SaveConfigurationFile entry for entry. A
            ' change to one list must be made in the other to keep the two outputs equal.
            sw.Write("RunCurrentX," & Globals.ModRunCurrentX.ToString())
            sw.Write(vbCrLf)
            sw.Write("RestCurrentX," & Globals.ModRestCurrentX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepResolutionX," & Globals.ModStepResolutionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AutoCurrentReductionX," & Globals.ModAutoCurrentReductionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("HardwareLimitStopModeX," & Globals.ModHardwareLimitStopModeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("HardwareLimitActiveLevelX," & Globals.ModHardwareLimitActiveLevelX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitEnableX," & Globals.ModSoftwareLimitEnableX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitStopModeX," & Globals.ModSoftwareLimitStopModeX.ToString())
            sw.Write(vbCrLf)
            ' The key spelling is the same as in SaveConfigurationFile, so files from both writers
            ' use one key text for this setting.
            sw.Write("EndPulseEanbleX," & Globals.ModEndPulseX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PowerOnHomeSearchStartX," & Globals.ModPowerOnHomeSearchStartX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PowerOnProgramStartX," & Globals.ModPowerOnProgramStartX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepOutDetectionX," & Globals.ModStepOutDetectionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepOutDetectingTimingX," & Globals.ModStepOutDetectingTimingX.ToString())
            sw.Write(vbCrLf)
            'PrmPostTimer1X
            sw.Write("PostTimer1X," & Globals.PrmPostTimer1X.ToString())
            sw.Write(vbCrLf)
            sw.Write("PostTimer2X," & Globals.PrmPostTimer2X.ToString())
            sw.Write(vbCrLf)
            sw.Write("PostTimer3X," & Globals.PrmPostTimer3X.ToString())
            sw.Write(vbCrLf)
            sw.Write("HomeSearchOffsetX," & Globals.PrmHomeSearchOffsetX.ToString())
            sw.Write(vbCrLf)
            sw.Write("HomeSearchLowSpeedX," & Globals.PrmHomeSearchLowSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitPlusX," & Globals.PrmSoftwareLimitPlusX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitMinusX," & Globals.PrmSoftwareLimitMinusX.ToString())
            sw.Write(vbCrLf)
            sw.Write("EndPulseWidthX," & Globals.PrmEndPulseWidthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseScaleNumerationX," & Globals.PrmPulseScaleNumerationX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseScaleDenominationX," & Globals.PrmPulseScaleDenominationX.ToString())
            sw.Write(vbCrLf)
            sw.Write("EncoderScaleNumerationX," & Globals.PrmEncoderScaleNumerationX.ToString())
            sw.Write(vbCrLf)
            sw.Write("EncoderScaleDenominationX," & Globals.PrmEncoderScaleDenominationX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepOutDifferentialX," & Globals.PrmStepOutDifferentialX.ToString())
            sw.Write(vbCrLf)
            ' SensorSignalX is filled from HomSenserSignalX here as well.
            sw.Write("SensorSignalX," & Globals.HomSenserSignalX.ToString())
            sw.Write(vbCrLf)
            sw.Write("HomeSignalLevelX," & Globals.HomHomeSignalLevelX.ToString())
            sw.Write(vbCrLf)
            sw.Write("ZSignalLevelX," & Globals.HomZSignalLevelX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step1EnableX," & Globals.HomStep1EnableX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step1DirectionX," & Globals.HomStep1DirectionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step2EnableX," & Globals.HomStep2EnableX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step2DirectionX," & Globals.HomStep2DirectionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step3EnableX," & Globals.HomStep3EnableX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step3DirectionX," & Globals.HomStep3DirectionX.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step4EnableX," & Globals.HomStep4EnableX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PositionClearX," & Globals.HomPositionClearX.ToString())
            sw.Write(vbCrLf)

            '走行情報ファイル
            sw.Write("Mode1X," & Globals.Dsd1ModeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed1X," & Globals.Dsd1StartSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed1X," & Globals.Dsd1DriveSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime1X," & Globals.Dsd1AccelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime1X," & Globals.Dsd1DecelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate1X," & Globals.Dsd1AccelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate1X," & Globals.Dsd1DecelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease1X," & Globals.Dsd1AccelerationIncreaseX.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            sw.Write("Mode2X," & Globals.Dsd2ModeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed2X," & Globals.Dsd2StartSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed2X," & Globals.Dsd2DriveSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime2X," & Globals.Dsd2AccelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime2X," & Globals.Dsd2DecelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate2X," & Globals.Dsd2AccelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate2X," & Globals.Dsd2DecelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease2X," & Globals.Dsd2AccelerationIncreaseX.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            sw.Write("Mode3X," & Globals.Dsd3ModeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed3X," & Globals.Dsd3StartSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed3X," & Globals.Dsd3DriveSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime3X," & Globals.Dsd3AccelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime3X," & Globals.Dsd3DecelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate3X," & Globals.Dsd3AccelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate3X," & Globals.Dsd3DecelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease3X," & Globals.Dsd3AccelerationIncreaseX.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            sw.Write("Mode4X," & Globals.Dsd4ModeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed4X," & Globals.Dsd4StartSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed4X," & Globals.Dsd4DriveSpeedX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime4X," & Globals.Dsd4AccelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime4X," & Globals.Dsd4DecelerationTimeX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate4X," & Globals.Dsd4AccelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate4X," & Globals.Dsd4DecelerationRateX.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease4X," & Globals.Dsd4AccelerationIncreaseX.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            '速度パターン情報ファイル
            sw.Write("SplitLength1X," & Globals.Spd1SplitLengthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth1X," & Globals.Spd1PulseWidthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount1X," & Globals.Spd1PulseCountX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SplitLength2X," & Globals.Spd2SplitLengthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth2X," & Globals.Spd2PulseWidthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount2X," & Globals.Spd2PulseCountX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SplitLength3X," & Globals.Spd3SplitLengthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth3X," & Globals.Spd3PulseWidthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount3X," & Globals.Spd3PulseCountX.ToString())
            sw.Write(vbCrLf)
            sw.Write("SplitLength4X," & Globals.Spd4SplitLengthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth4X," & Globals.Spd4PulseWidthX.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount4X," & Globals.Spd4PulseCountX.ToString())
            sw.Write(vbCrLf)

            ' The trailing empty line separates this section from anything appended to the file
            ' after it.
            sw.Write(vbCrLf)

            ' Close flushes the appended section to the file.
            sw.Close()

        Catch ex As Exception
            ' The error is logged under SaveConfigurationFileX and passed up to the caller.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name() & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' This writes the Y axis under "[ConfigurationY]" with the same keys ending in Y, and replaces
    ''' any existing file.
    ''' </summary>
    Public Sub SaveConfigurationFileY(ByVal FileName As String)
        ' This Try covers opening the file too, so a failure to open is logged to the console here
        ' before it is rethrown.
        Try
            Dim OutStr As String
            Dim AddStr As String
            Dim sjisEnc As Encoding = Encoding.GetEncoding("shift_jis")
            ' Passing False truncates the file, so anything already in it, including sections
            ' appended by the other writers, is gone before "[ConfigurationY]" is written.
            Dim sw As New System.IO.StreamWriter(FileName, False, sjisEnc)
            OutStr = ""
            AddStr = ""

            sw.Write("[ConfigurationY]")
            sw.Write(vbCrLf)

            ' Each key is the X key with its final X replaced by Y, and each value comes from the
            ' matching Y member of Globals.
            sw.Write("RunCurrentY," & Globals.ModRunCurrentY.ToString())
            sw.Write(vbCrLf)
            sw.Write("RestCurrentY," & Globals.ModRestCurrentY.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepResolutionY," & Globals.ModStepResolutionY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AutoCurrentReductionY," & Globals.ModAutoCurrentReductionY.ToString())
            sw.Write(vbCrLf)
            sw.Write("HardwareLimitStopModeY," & Globals.ModHardwareLimitStopModeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("HardwareLimitActiveLevelY," & Globals.ModHardwareLimitActiveLevelY.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitEnableY," & Globals.ModSoftwareLimitEnableY.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitStopModeY," & Globals.ModSoftwareLimitStopModeY.ToString())
            sw.Write(vbCrLf)
            ' EndPulseEanbleY takes its value from ModEndPulseY, the same pairing as on the X
            ' side.
            sw.Write("EndPulseEanbleY," & Globals.ModEndPulseY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PowerOnHomeSearchStartY," & Globals.ModPowerOnHomeSearchStartY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PowerOnProgramStartY," & Globals.ModPowerOnProgramStartY.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepOutDetectionY," & Globals.ModStepOutDetectionY.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepOutDetectingTimingY," & Globals.ModStepOutDetectingTimingY.ToString())
            sw.Write(vbCrLf)
            'PrmPostTimer1Y
            sw.Write("PostTimer1Y," & Globals.PrmPostTimer1Y.ToString())
            sw.Write(vbCrLf)
            sw.Write("PostTimer2Y," & Globals.PrmPostTimer2Y.ToString())
            sw.Write(vbCrLf)
            sw.Write("PostTimer3Y," & Globals.PrmPostTimer3Y.ToString())
            sw.Write(vbCrLf)
            sw.Write("HomeSearchOffsetY," & Globals.PrmHomeSearchOffsetY.ToString())
            sw.Write(vbCrLf)
            sw.Write("HomeSearchLowSpeedY," & Globals.PrmHomeSearchLowSpeedY.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitPlusY," & Globals.PrmSoftwareLimitPlusY.ToString())
            sw.Write(vbCrLf)
            sw.Write("SoftwareLimitMinusY," & Globals.PrmSoftwareLimitMinusY.ToString())
            sw.Write(vbCrLf)
            sw.Write("EndPulseWidthY," & Globals.PrmEndPulseWidthY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseScaleNumerationY," & Globals.PrmPulseScaleNumerationY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseScaleDenominationY," & Globals.PrmPulseScaleDenominationY.ToString())
            sw.Write(vbCrLf)
            sw.Write("EncoderScaleNumerationY," & Globals.PrmEncoderScaleNumerationY.ToString())
            sw.Write(vbCrLf)
            sw.Write("EncoderScaleDenominationY," & Globals.PrmEncoderScaleDenominationY.ToString())
            sw.Write(vbCrLf)
            sw.Write("StepOutDifferentialY," & Globals.PrmStepOutDifferentialY.ToString())
            sw.Write(vbCrLf)
            ' SensorSignalY is filled from HomSenserSignalY.
            sw.Write("SensorSignalY," & Globals.HomSenserSignalY.ToString())
            sw.Write(vbCrLf)
            sw.Write("HomeSignalLevelY," & Globals.HomHomeSignalLevelY.ToString())
            sw.Write(vbCrLf)
            sw.Write("ZSignalLevelY," & Globals.HomZSignalLevelY.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step1EnableY," & Globals.HomStep1EnableY.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step1DirectionY," & Globals.HomStep1DirectionY.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step2EnableY," & Globals.HomStep2EnableY.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step2DirectionY," & Globals.HomStep2DirectionY.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step3EnableY," & Globals.HomStep3EnableY.ToString())
            sw.Write(vbCrLf)
            sw.Write("Step3DirectionY," & Globals.HomStep3DirectionY.ToString())
            sw.Write(vbCrLf)
            ' As for X, step 4 has only an Enable key and no Direction key.
            sw.Write("Step4EnableY," & Globals.HomStep4EnableY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PositionClearY," & Globals.HomPositionClearY.ToString())
            sw.Write(vbCrLf)

            '走行情報ファイル
            sw.Write("Mode1Y," & Globals.Dsd1ModeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed1Y," & Globals.Dsd1StartSpeedY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed1Y," & Globals.Dsd1DriveSpeedY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime1Y," & Globals.Dsd1AccelerationTimeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime1Y," & Globals.Dsd1DecelerationTimeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate1Y," & Globals.Dsd1AccelerationRateY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate1Y," & Globals.Dsd1DecelerationRateY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease1Y," & Globals.Dsd1AccelerationIncreaseY.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            sw.Write("Mode2Y," & Globals.Dsd2ModeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed2Y," & Globals.Dsd2StartSpeedY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed2Y," & Globals.Dsd2DriveSpeedY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime2Y," & Globals.Dsd2AccelerationTimeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime2Y," & Globals.Dsd2DecelerationTimeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate2Y," & Globals.Dsd2AccelerationRateY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate2Y," & Globals.Dsd2DecelerationRateY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease2Y," & Globals.Dsd2AccelerationIncreaseY.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            sw.Write("Mode3Y," & Globals.Dsd3ModeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed3Y," & Globals.Dsd3StartSpeedY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed3Y," & Globals.Dsd3DriveSpeedY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime3Y," & Globals.Dsd3AccelerationTimeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime3Y," & Globals.Dsd3DecelerationTimeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate3Y," & Globals.Dsd3AccelerationRateY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate3Y," & Globals.Dsd3DecelerationRateY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease3Y," & Globals.Dsd3AccelerationIncreaseY.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            sw.Write("Mode4Y," & Globals.Dsd4ModeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("StartSpeed4Y," & Globals.Dsd4StartSpeedY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DriveSpeed4Y," & Globals.Dsd4DriveSpeedY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationTime4Y," & Globals.Dsd4AccelerationTimeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationTime4Y," & Globals.Dsd4DecelerationTimeY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationRate4Y," & Globals.Dsd4AccelerationRateY.ToString())
            sw.Write(vbCrLf)
            sw.Write("DecelerationRate4Y," & Globals.Dsd4DecelerationRateY.ToString())
            sw.Write(vbCrLf)
            sw.Write("AccelerationIncrease4Y," & Globals.Dsd4AccelerationIncreaseY.ToString())

            sw.Write(vbCrLf)
            sw.Write(vbCrLf)

            '速度パターン情報ファイル
            sw.Write("SplitLength1Y," & Globals.Spd1SplitLengthY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth1Y," & Globals.Spd1PulseWidthY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount1Y," & Globals.Spd1PulseCountY.ToString())
            sw.Write(vbCrLf)
            sw.Write("SplitLength2Y," & Globals.Spd2SplitLengthY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth2Y," & Globals.Spd2PulseWidthY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount2Y," & Globals.Spd2PulseCountY.ToString())
            sw.Write(vbCrLf)
            sw.Write("SplitLength3Y," & Globals.Spd3SplitLengthY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth3Y," & Globals.Spd3PulseWidthY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount3Y," & Globals.Spd3PulseCountY.ToString())
            sw.Write(vbCrLf)
            sw.Write("SplitLength4Y," & Globals.Spd4SplitLengthY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseWidth4Y," & Globals.Spd4PulseWidthY.ToString())
            sw.Write(vbCrLf)
            sw.Write("PulseCount4Y," & Globals.Spd4PulseCountY.ToString())
            sw.Write(vbCrLf)

            ' The final empty line ends the Y section in the same way the X configuration ends.
            sw.Write(vbCrLf)

            ' Close flushes the Y configuration to the file.
            sw.Close()

        Catch ex As Exception
            ' The error is logged under SaveConfigurationFileY and rethrown to the caller.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name() & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name())
            Throw
        End Try
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' The flag records that Dispose has run. No other member reads it, so the methods behave the
    ''' same after disposal.
    ''' </summary>
    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The class holds no disposable fields, so there is nothing to release. The flag below is
        ' set on every call.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上記の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        ' The class declares no Finalize, so suppressing finalization only affects a derived class
        ' that adds one.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
