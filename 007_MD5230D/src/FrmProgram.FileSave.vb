' Saves the program grid and the axis configuration either to the file already in use or to a file
' the user picks in a save dialog. FileSave first checks labels with CheckDuplicalteLabel and
' stops on an error. In save mode it writes in place only when the stored file name, the opened
' name, the unit program name and the label text all agree. In every other case it hands over to
' FileSaveAs. Both paths write the configuration and program files through a FileAccess instance,
' trimmed to the last used grid row that the GetProgramEndLine functions find. They then reload
' the table from the saved path and clear EditFlg. SaveControlFile, SaveProgramFile and
' SaveConfigurationFile write the control file, the CSV program and the XML settings directly from
' the form.
Option Strict Off
Option Explicit On
Imports System.Xml
Imports System.Xml.Schema
Imports System.IO
Imports System.Text

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "コントロール宣言＆設定"

#End Region

#Region " クラスの宣言 "

#End Region

    ''' <summary>   
    ''' [機能]　ファイル保存     
    ''' </summary>
    ''' <returns>True=成功、False=失敗</returns>
    Public Function FileSave(ByVal Mode As Integer) As Boolean

        ' ファイルアクセスクラスのインスタンス作成
        Dim mFileAccess As New FileAccess
        ' Holds the index of the last used grid row, which the FileAccess program writers receive
        ' to bound what they write.
        Dim RetVal As Integer
        Dim PosFormat As String
        ' Stays empty unless label validation fails, because it is only filled for the error
        ' message.
        Dim MaxPos As String = ""
        Dim MinPos As String = ""
        ' Used here only to obtain the display format for positions in the validation message.
        Dim mComPort As New ComPort

        Try
            ' ErrorInfo.No is zero when the labels pass. Any other value is the message number to
            ' show, and Row, Col, MinValue and MaxValue describe the offending cell and the
            ' allowed range.
            Dim ret As ErrorInfo = CheckDuplicalteLabel()
            If ret.No <> 0 Then
                ' The X-axis display format is used for both bounds, so MinPos and MaxPos appear
                ' with the same digits as X positions in the grid.
                PosFormat = mComPort.GetDispPositionFormat("X")
                MaxPos = ret.MaxValue.ToString(PosFormat)
                MinPos = ret.MinValue.ToString(PosFormat)
                mMessage.ShowMessageBox(ret.No, MinPos, MaxPos)
                ' Clearing the selection first means only the offending cell is highlighted after
                ' the next two lines.
                DgvProgram.ClearSelection()
                DgvProgram.Item(ret.Col, ret.Row).Selected = True
                ' Making the cell current moves the grid's caret there, and the Focus call then
                ' lets the user edit it straight away.
                DgvProgram.CurrentCell = DgvProgram.Item(ret.Col, ret.Row)
                DgvProgram.Focus()
                ' Returns before any file is opened, so a failed label check leaves every file on
                ' disk untouched.
                Return (False)
            End If

            '----------------------------------------------------------------------------
            ' ( i )上書き保存
            '  １.プロジェクトから開かれました
            '  ２.ファイルから開かれました
            ' (ii)名前をつけて保存
            '  基本的には上書き保存。保存方法変更により内容が変

            If Mode = SharedEnum.FileSaveMode.Save Then
                ' True when the program already has a file on disk to overwrite.
                Dim LoadFile As Boolean
                ' IsNullOrEmpty already returns True for an empty string, so the second test never
                ' changes the result.
                If String.IsNullOrEmpty(gProgramFileName) OrElse _
                    gProgramFileName = "" Then
                    LoadFile = False
                Else
                    LoadFile = True
                End If

                ' The tests run in order and the first match wins. A new program, an unsaved
                ' upload, a changed unit program or a changed displayed name each fall through to
                ' FileSaveAs. Only when all of them match does the else branch overwrite
                ' gProgramFileName.
                If LoadFile = False Then                                    ' ケース１(新規プログラムの場合)
                    '-----------------------------------------------------
                    Return FileSaveAs()                                     ' 名前をつけて保存
                    '-----------------------------------------------------

                ElseIf (gOpenFileName <> gUnitProgramName) Then             ' 内部データに変更あり(ユニットのプログラムに変更があった）
                    '-----------------------------------------------------
                    Return FileSaveAs()                                     ' 名前をつけて保存
                    '-----------------------------------------------------

                ElseIf gUnitProgramName = "" Then
                    '内部データに変更あり (Onlineからuploadしたデータの場合）
                    '-----------------------------------------------------
                    Return FileSaveAs()                                     ' 名前をつけて保存
                    '-----------------------------------------------------

                ElseIf (gOpenFileName <> LblPrg_FileName.Text) Then         ' 内部データに変更あり（ファイル名が異なる）
                    '-----------------------------------------------------
                    Return FileSaveAs()                                     ' 名前をつけて保存
                    '-----------------------------------------------------

                Else

                    ' In two-axis mode the Y-side files are written first, and the X configuration
                    ' and end line follow. The final SaveProgramFile call below is shared with the
                    ' single-axis branch.
                    If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                        ' 原点復帰データを保存する
                        mFileAccess.SaveConfigurationFileY(gProgramFileName)       ' コンフィグレーション情報を保存する
                        ' The Y end line is taken from grid columns 7 onward and is passed only to
                        ' the lower program file.
                        RetVal = GetProgramEndLineY()                              ' プログラムの終了位置を取得する
                        ' SaveProgramFileY consumes RetVal before the next line replaces it, so
                        ' the order of these two lines matters.
                        mFileAccess.SaveProgramFileY(gProgramFileName, DgvProgram, RetVal) ' プログラムファイル（下位）
                        mFileAccess.SaveConfigurationFileX(gProgramFileName)       ' コンフィグレーション情報を保存する
                        ' RetVal now holds the X end line, and the shared SaveProgramFile call
                        ' after the If uses it for the upper program file.
                        RetVal = GetProgramEndLineX()                              ' プログラムの終了位置を取得する
                    Else
                        ' Single-axis mode writes one configuration file and measures the end line
                        ' over all columns except the last one.
                        mFileAccess.SaveConfigurationFile(gProgramFileName)       ' コンフィグレーション情報を保存する
                        ' The program end line is measured across all columns except the last one
                        ' in single-axis mode.
                        RetVal = GetProgramEndLine()                                ' プログラムの終了位置を取得する
                    End If
                    ' Writes to the same path that was loaded, replacing the previous contents
                    ' with the current grid.
                    mFileAccess.SaveProgramFile(gProgramFileName, DgvProgram, RetVal) ' プログラムファイル（上位）
                    ' Reloads the table from the file just written, so the screen shows what is
                    ' now stored on disk.
                    Call OpenProgramTableSet(gProgramFileName)
                    ' Clearing the edit flag marks the program as saved. It is reached only after
                    ' every write above succeeded, because any exception skips it.
                    EditFlg = False                                            ' エディット建て解除

                End If

            Else
                'メニュー（FileSaveAs）から呼ばれてケース
                If True Then
                    '-----------------------------------------------------
                    Return FileSaveAs()                                     ' 名前をつけて保存
                    '-----------------------------------------------------
                End If
            End If

            ' Every FileSaveAs path above returns its result, so only the overwrite path reaches
            ' this line.
            Return (True)

        Catch ex As System.Exception

            ' The console message names the form type and this method, and the exception then goes
            ' to the caller.
            System.Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

            ' The exception is rethrown to the caller. The Finally block still disposes the
            ' FileAccess instance first.
            Throw     ' 例外を再スローする。

        Finally
            ' 後処理
            mFileAccess.Dispose()
        End Try

    End Function

    ''' <summary>   
    ''' [機能]　ファイル名をつけて保存       
    ''' </summary>
    ''' <returns>True=成功、False=失敗</returns>
    Public Function FileSaveAs() As Boolean

        ' 保存ダイアログ情報取得
        Dim SaveFileDialog As New SaveFileDialog
        ' Receives the last used row index for the program file writers, as in FileSave.
        Dim RetVal As Integer

        ' ファイルアクセスクラスのインスタンス作成
        Dim mFileAccess As New FileAccess

        ' The folder of the chosen file, cut at the last directory separator, is stored before any write, so
        ' it is kept even if saving fails. For example, C:\Prog\a.csv stores C:\Prog.
        Try

            ' ファイルの保存ダイアログの設定
            ' 保存した時のフォルダを記憶する
            SaveFileDialog.InitialDirectory = gOperationManagement.FileOpenFolder

            ' 保存するファイルの種類（拡張子）指定
            SaveFileDialog.Filter = ("Program File (*.csv)|*.csv|(*.*)|*.*")
            ' ファイル名指定
            SaveFileDialog.FileName = (LblPrg_FileName.Text)

            ' ダイアログボックスを表示し、保存ボタンクリック
            If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' 選択されたファイル名取得
                Dim FileName As String = (SaveFileDialog.FileName)

                ' 保存した時のフォルダを記憶する
                gOperationManagement.FileOpenFolder = FileName.Substring(0, FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))

                ' Uses the same write order as the overwrite path in FileSave: Y configuration, Y
                ' program, then X configuration. The shared upper program file is written after
                ' the If.
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    ' 原点復帰データを保存する
                    mFileAccess.SaveConfigurationFileY(FileName)       ' コンフィグレーション情報を保存する
                    ' Columns 7 and later decide the Y end line, and it is used only for the lower
                    ' program file.
                    RetVal = GetProgramEndLineY()                      ' プログラムの終了位置を取得する
                    ' This call must come before RetVal is replaced by the X end line on the
                    ' following lines.
                    mFileAccess.SaveProgramFileY(FileName, DgvProgram, RetVal) ' プログラムファイル（下位）
                    ' The X configuration is written to the same chosen path after the Y files.
                    mFileAccess.SaveConfigurationFileX(FileName)       ' コンフィグレーション情報を保存する
                    ' RetVal is overwritten here, so the shared SaveProgramFile call below gets
                    ' the X end line.
                    RetVal = GetProgramEndLineX()                      ' プログラムの終了位置を取得する
                Else
                    ' Single-axis mode writes one configuration file to the chosen path.
                    mFileAccess.SaveConfigurationFile(FileName)       ' コンフィグレーション情報を保存する
                    ' The single-axis end line ignores only the last grid column.
                    RetVal = GetProgramEndLine()                        ' プログラムの終了位置を取得する
                End If
                ' Writes the upper program file to the path the user chose, using whichever end
                ' line RetVal holds.
                mFileAccess.SaveProgramFile(FileName, DgvProgram, RetVal) ' プログラムファイル（上位）
                ' The new path is stored only after all writes succeed. A later FileSave in save
                ' mode can then overwrite it, provided the opened and unit names also match.
                gProgramFileName = FileName

                ' Reloads the table from the newly saved file so the form reflects the stored
                ' copy.
                Call OpenProgramTableSet(FileName)

                ' The program counts as unedited only once the save and the reload have both
                ' completed.
                EditFlg = False                                     ' エディット建て解除

                ' True is set last in the Try block, so any exception above leaves the function
                ' result at its default of False.
                FileSaveAs = True                                   ' コントロール保存成功

            Else

                ' Cancelling the dialog writes nothing and leaves the stored path and the edit
                ' flag unchanged.
                FileSaveAs = False                                  ' ユーザーの選択がキャンセルされた場合

            End If

        Catch ex As System.Exception

            ' Unlike FileSave, this method does not rethrow, so a failed write becomes a False
            ' result for the caller.
            System.Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' The error is shown to the user together with the form type and the method name.
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Finally
            ' 後処理
            SaveFileDialog.Dispose()
            ' The FileAccess instance is disposed on every path, including cancel and failure.
            mFileAccess.Dispose()
        End Try

    End Function

    ''' <summary>   
    ''' [機能]　プログラムの終了位置を取得する     
    ''' </summary>
    ''' <returns>Integer = プログラムの終了位置</returns>
    Public Function GetProgramEndLine() As Integer

        ' X and Y are declared outside the loops so that the Finally block can read the row index
        ' where the scan stopped.
        Dim X As Integer
        Dim Y As Integer

        ' Exit Function inside this Try still runs the Finally block, and that block sets the real
        ' return value.
        Try
            ' This 0 never survives, because the Finally block always overwrites the result with
            ' Y.
            GetProgramEndLine = 0   ' プログラムの終了位置

            ' Rows are scanned from the bottom up, so the first row with content is the last used
            ' row. For example, with 10 rows where only rows 0 to 3 hold text, rows 9 to 4 are
            ' skipped and the result is 3.
            For Y = DgvProgram.Rows.Count - 1 To 0 Step -1
                ' Stopping at Columns.Count - 2 leaves the last column out, so text only in that
                ' column does not extend the program.
                For X = 0 To DgvProgram.Columns.Count - 2
                    ' With Option Strict Off, Value is compared late-bound, and a cell holding
                    ' Nothing compares equal to "" and counts as blank.
                    If DgvProgram.Item(X, Y).Value <> "" Then
                        ' Leaves both loops with Y still on the found row, which the Finally block
                        ' returns.
                        Exit Function
                    End If
                Next
            Next

        Catch ex As System.Exception

            System.Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Finally
            ' If no cell holds text, or the grid has no rows, the loop finishes with Y at -1 and
            ' -1 is returned. If an exception occurs, the row reached at that moment is returned.
            GetProgramEndLine = Y

        End Try

    End Function

    ''' <summary>   
    ''' [機能]　プログラムの終了位置を取得する     
    ''' </summary>
    ''' <returns>Integer = プログラムの終了位置</returns>
    Public Function GetProgramEndLineX() As Integer

        ' X and Y are declared outside the loops so that the Finally block can read the row where
        ' the scan stopped.
        Dim X As Integer
        Dim Y As Integer

        ' As in GetProgramEndLine, the Finally block decides the result on every exit path.
        Try
            ' The Finally block always replaces this value.
            GetProgramEndLineX = 0   ' プログラムの終了位置

            ' Uses the same bottom-up scan as GetProgramEndLine, but it looks only at the X-side
            ' columns.
            For Y = DgvProgram.Rows.Count - 1 To 0 Step -1
                ' Only columns 0 to 5 are examined. With 10 rows and text in column 3 of row 6
                ' only, the result is 6.
                For X = 0 To 5
                    ' Blank and Nothing cells compare equal to "" here and are skipped.
                    If DgvProgram.Item(X, Y).Value <> "" Then
                        ' Exits with Y left on the last row that has X-side content.
                        Exit Function
                    End If
                Next
            Next

        Catch ex As System.Exception

            ' The error is logged and shown, but not rethrown.
            System.Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' After the message box, the Finally block still returns the row reached.
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Finally
            ' Returns -1 when columns 0 to 5 are empty in every row.
            GetProgramEndLineX = Y

        End Try

    End Function

    ''' <summary>   
    ''' [機能]　プログラムの終了位置を取得する     
    ''' </summary>
    ''' <returns>Integer = プログラムの終了位置</returns>
    Public Function GetProgramEndLineY() As Integer

        ' X and Y are declared outside the loops so that the Finally block can report the row
        ' found.
        Dim X As Integer
        Dim Y As Integer

        ' As in the other end-line functions, the result comes from the Finally block.
        Try
            ' The Finally block always replaces this value.
            GetProgramEndLineY = 0   ' プログラムの終了位置

            ' Uses the same bottom-up scan, limited to the Y-side columns.
            For Y = DgvProgram.Rows.Count - 1 To 0 Step -1
                ' Covers column 7 through the second-last column. Column 6 belongs to neither this
                ' range nor the X range. With 9 columns, only column 7 is checked.
                For X = 7 To DgvProgram.Columns.Count - 2
                    ' Nothing and "" both count as empty here.
                    If DgvProgram.Item(X, Y).Value <> "" Then
                        ' Leaves the loops with Y on the last row that has Y-side content.
                        Exit Function
                    End If
                Next
            Next

        Catch ex As System.Exception

            ' The error is logged and shown, but not rethrown.
            System.Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' After the message box, the Finally block returns the row reached.
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Finally
            ' Returns -1 when the Y-side columns are empty in every row, or when the grid has
            ' fewer than nine columns and the inner loop never runs.
            GetProgramEndLineY = Y

        End Try

    End Function

    ''' <summary>   
    ''' [機能]　コントロールファイルに書き込む     
    ''' </summary>
    ''' <param name="FileName">[in]コントロールファイル名</param>
    ''' <param name="SubFiles">[in]サブファイルのフルパス名</param>
    ''' <remarks>コントロールファイル（*.zip）</remarks>
    Public Sub SaveControlFile(ByVal FileName As String, ByVal SubFiles() As String)

        ' Errors are logged and rethrown, so the caller decides how to report a failed control
        ' file.
        Try
            ' 文字コード指定
            Dim e As Encoding = Encoding.GetEncoding("shift_jis")

            ' 書き込み内容を作成
            Dim sw As New StreamWriter(FileName, False, e)
            ' The control file is two text lines in Shift_JIS: first the configuration path, then
            ' the program path. SubFiles must hold at least two elements, and any further elements
            ' are ignored.
            sw.WriteLine(SubFiles(0))   ' コンフィグレーション
            sw.WriteLine(SubFiles(1))   ' プログラム
            ' Closing flushes the buffered lines to disk. Passing False to the StreamWriter above
            ' makes each save replace the previous file rather than append to it.
            sw.Close()                  ' 閉じる

        Catch ex As System.Exception

            System.Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw     ' 例外を再スローする。

        End Try

    End Sub


    ''' <summary>   
    ''' [機能]　プログラムファイルに書き込む     
    ''' </summary>
    ''' <param name="FileName">[in]ファイル名</param>
    ''' <remarks>プログラムファイル（*.csv）</remarks>
    Public Sub SaveProgramFile(ByVal FileName As String)

        ' 文字コード指定
        Dim e As Encoding

        ' Text for one cell, including its trailing comma when another column follows.
        Dim cellText As String '書き込み内容

        ' Any exception is logged and rethrown to the caller.
        Try
            ' The program CSV uses Shift_JIS, the same encoding as the control file.
            e = Encoding.GetEncoding("shift_jis")

            ' lastLabel is the label carried down to rows whose first column is blank. It starts
            ' empty, so blank rows above the first label get an empty label.
            Dim lastLabel As String
            ' Raw cell value, converted implicitly to String because Option Strict is Off.
            Dim cellValue As String

            ' False overwrites any existing file at FileName.
            Dim sw As New StreamWriter(FileName, False, e)

            ' ラベル初期化
            lastLabel = ""
            ' The file starts with a [Program] section header line, followed by one line per grid
            ' row.
            sw.Write("[Program]")   ' セクション名
            sw.Write(vbCrLf)        ' 改行
            ' Every grid row is written, including trailing empty ones. This differs from the
            ' FileAccess path, which receives an end line.
            For mRowNo As Integer = 0 To DgvProgram.Rows.Count - 1
                ' Every column is written, including the last column that the end-line scans
                ' ignore.
                For mColNo As Integer = 0 To DgvProgram.Columns.Count - 1

                    ' ラベル、動作が無い場合の対策
                    cellText = ""

                    ' 動作を取得
                    cellValue = DgvProgram.Item(mColNo, mRowNo).Value
                    '-------------------------------------------------------
                    ' 1回前のラベルが記述されていない場合はその記述
                    If mColNo = 0 Then
                        ' ラベルが存在する場合
                        If cellValue <> "" Then
                            ' A row with its own label writes that label unchanged.
                            cellText = cellValue
                            ' 行にラベルが記述されていない場合
                        ElseIf cellValue = "" Then
                            ' A row with no label repeats the most recent label, so each written
                            ' row carries one.
                            cellText = lastLabel
                        End If
                        ' 新しいアクションまたは未アクションの場合は、
                        ' ラベルの更新を行う。
                        If (cellValue <> "") AndAlso (cellValue.Substring(0, 1) <> "J") Then
                            ' Labels that start with J are written but do not become the carried
                            ' label. With column 0 values A, blank, J1, blank, the file gets A, A,
                            ' J1, A.
                            lastLabel = cellValue
                        End If
                    Else
                        '-------------------------------------------------------
                        cellText = cellValue
                    End If
                    ' 最終カラムでない場合はカンマを追加する
                    If mColNo < DgvProgram.Columns.Count - 1 Then
                        ' Cells are joined with plain commas and no quoting, and the last column
                        ' gets none. Three cells a, b, c become the line a,b,c.
                        cellText = cellText & ","
                    End If
                    ' 書き込む
                    sw.Write(cellText)
                Next
                ' Each grid row ends with CRLF.
                sw.Write(vbCrLf)    ' 改行

            Next
            ' An extra CRLF adds one empty line after the last row.
            sw.Write(vbCrLf)    ' 改行

            ' The file is complete only once this Close runs, because the writer buffers its
            ' output until then.
            sw.Close()

        Catch ex As System.Exception

            ' Logs the error, then passes it to the caller.
            System.Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

            ' The exception is rethrown to the caller.
            Throw     ' 例外を再スローする。

        End Try

    End Sub

    ''' <summary>   
    ''' [機能]　コンフィグレーションファイルに書き込む     
    ''' </summary>
    ''' <param name="FileName">[in]ファイル名</param>
    ''' <remarks>コンフィグレーションファイル（*.csv）</remarks>
    Public Sub SaveConfigurationFile(ByVal FileName As String)

        ' This writes the X-axis settings as XML despite the .csv remark. A ROOT element holds one
        ' Conf element per setting, each with an Id attribute and the ToString text of the field.
        ' The file is created or replaced. Errors are written to the console and rethrown, and a
        ' partly written file may remain.
        Try
            Dim mStrB As New StringBuilder
            ' Apart from indentation, default writer settings apply, so the file gets an XML
            ' declaration and UTF-8 encoding rather than the Shift_JIS used by the other writers
            ' here.
            Dim mWSettings As New XmlWriterSettings
            ' Indentation puts each Conf element on its own line.
            mWSettings.Indent = True

            ' The Using block disposes the writer even when a WriteString call throws.
            Using mXWriter As XmlWriter = XmlWriter.Create(FileName, mWSettings)

                ' Every setting is a child of this single root, which is closed just before the
                ' writer.
                mXWriter.WriteStartElement("ROOT")

                'ModRunCurrentX
                mXWriter.WriteStartElement("Conf")
                ' Each Id combines a group prefix, a one-character index and the X axis suffix. A
                ' reader looking settings up by Id must match these exact strings.
                mXWriter.WriteAttributeString("Id", "MOD0X")
                mXWriter.WriteString(ModRunCurrentX.ToString)
                mXWriter.WriteEndElement()

                'ModRestCurrentX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MOD1X")
                mXWriter.WriteString(ModRestCurrentX.ToString)
                mXWriter.WriteEndElement()

                'ModStepResolutionX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MOD2X")
                mXWriter.WriteString(ModStepResolutionX.ToString)
                mXWriter.WriteEndElement()

                'ModAutoCurrentReductionX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MOD3X")
                mXWriter.WriteString(ModAutoCurrentReductionX.ToString)
                mXWriter.WriteEndElement()

                'ModHardwareLimitStopModeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MOD4X")
                mXWriter.WriteString(ModHardwareLimitStopModeX.ToString)
                mXWriter.WriteEndElement()

                ' ModHardwareLimitActiveLevelX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MOD5X")
                mXWriter.WriteString(ModHardwareLimitActiveLevelX.ToString)
                mXWriter.WriteEndElement()

                ' ModSoftwareLimitEnableX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MOD6X")
                mXWriter.WriteString(ModSoftwareLimitEnableX.ToString)
                mXWriter.WriteEndElement()

                ' ModSoftwareLimitStopModeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MOD7X")
                mXWriter.WriteString(ModSoftwareLimitStopModeX.ToString)
                mXWriter.WriteEndElement()

                ' ModEndPulseX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MOD8X")
                mXWriter.WriteString(ModEndPulseX.ToString)
                mXWriter.WriteEndElement()

                ' ModPowerOnHomeSearchStartX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MOD9X")
                mXWriter.WriteString(ModPowerOnHomeSearchStartX.ToString)
                mXWriter.WriteEndElement()

                ' ModPowerOnProgramStartX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MODAX")
                mXWriter.WriteString(ModPowerOnProgramStartX.ToString)
                mXWriter.WriteEndElement()

                ' ModStepOutDetectionX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MODBX")
                mXWriter.WriteString(ModStepOutDetectionX.ToString)
                mXWriter.WriteEndElement()

                ' ModStepOutDetectingTimingX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "MODCX")
                mXWriter.WriteString(ModStepOutDetectingTimingX.ToString)
                mXWriter.WriteEndElement()

                ' PrmPostTimer1X
                mXWriter.WriteStartElement("Conf")
                ' The PRM group is numbered 0 to 9 and then A to C, like the MOD group above.
                mXWriter.WriteAttributeString("Id", "PRM0X")
                mXWriter.WriteString(PrmPostTimer1X.ToString)
                mXWriter.WriteEndElement()

                ' PrmPostTimer2X
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRM1X")
                mXWriter.WriteString(PrmPostTimer2X.ToString)
                mXWriter.WriteEndElement()

                ' PrmPostTimer3X
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRM2X")
                mXWriter.WriteString(PrmPostTimer3X.ToString)
                mXWriter.WriteEndElement()

                ' PrmHomeSearchOffsetX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRM3X")
                mXWriter.WriteString(PrmHomeSearchOffsetX.ToString)
                mXWriter.WriteEndElement()

                ' PrmSoftwareLimitPlusX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRM4X")
                mXWriter.WriteString(PrmSoftwareLimitPlusX.ToString)
                mXWriter.WriteEndElement()

                ' PrmSoftwareLimitMinusX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRM5X")
                mXWriter.WriteString(PrmSoftwareLimitMinusX.ToString)
                mXWriter.WriteEndElement()

                ' PrmEndPulseWidthX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRM6X")
                mXWriter.WriteString(PrmEndPulseWidthX.ToString)
                mXWriter.WriteEndElement()

                ' PrmPulseScaleNumerationX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRM7X")
                mXWriter.WriteString(PrmPulseScaleNumerationX.ToString)
                mXWriter.WriteEndElement()

                ' PrmPulseScaleDenominationX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRM8X")
                mXWriter.WriteString(PrmPulseScaleDenominationX.ToString)
                mXWriter.WriteEndElement()

                ' PrmEncoderScaleNumerationX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRM9X")
                mXWriter.WriteString(PrmEncoderScaleNumerationX.ToString)
                mXWriter.WriteEndElement()

                ' PrmEncoderScaleDenominationX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRMAX")
                mXWriter.WriteString(PrmEncoderScaleDenominationX.ToString)
                mXWriter.WriteEndElement()

                ' PrmStepOutDifferentialX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRMBX")
                mXWriter.WriteString(PrmStepOutDifferentialX.ToString)
                mXWriter.WriteEndElement()

                ' PrmHomeSearchLowSpeedX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "PRMCX")
                mXWriter.WriteString(PrmHomeSearchLowSpeedX.ToString)
                mXWriter.WriteEndElement()

                ' HomSenserSignalX
                mXWriter.WriteStartElement("Conf")
                ' The HOM group Ids run from HOM0X to HOM9X and then HOMBX. There is no HOMAX
                ' element.
                mXWriter.WriteAttributeString("Id", "HOM0X")
                mXWriter.WriteString(HomSenserSignalX.ToString)
                mXWriter.WriteEndElement()

                ' HomHomeSignalLevelX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "HOM1X")
                mXWriter.WriteString(HomHomeSignalLevelX.ToString)
                mXWriter.WriteEndElement()

                ' HomZSignalLevelX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "HOM2X")
                mXWriter.WriteString(HomZSignalLevelX.ToString)
                mXWriter.WriteEndElement()

                ' HomStep1EnableX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "HOM3X")
                mXWriter.WriteString(HomStep1EnableX.ToString)
                mXWriter.WriteEndElement()

                ' HomStep1DirectionX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "HOM4X")
                mXWriter.WriteString(HomStep1DirectionX.ToString)
                mXWriter.WriteEndElement()

                ' HomStep2EnableX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "HOM5X")
                mXWriter.WriteString(HomStep2EnableX.ToString)
                mXWriter.WriteEndElement()

                ' HomStep2DirectionX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "HOM6X")
                mXWriter.WriteString(HomStep2DirectionX.ToString)
                mXWriter.WriteEndElement()

                ' HomStep3EnableX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "HOM7X")
                mXWriter.WriteString(HomStep3EnableX.ToString)
                mXWriter.WriteEndElement()

                ' HomStep3DirectionX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "HOM8X")
                mXWriter.WriteString(HomStep3DirectionX.ToString)
                mXWriter.WriteEndElement()

                ' HomStep4EnableX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "HOM9X")
                mXWriter.WriteString(HomStep4EnableX.ToString)
                mXWriter.WriteEndElement()

                ' HomPositionClearX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "HOMBX")
                mXWriter.WriteString(HomPositionClearX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd1ModeX
                mXWriter.WriteStartElement("Conf")
                ' The four DS groups each write the same eight fields, indexed 0 to 7, with the
                ' group number as the third character.
                mXWriter.WriteAttributeString("Id", "DS10X")
                mXWriter.WriteString(Dsd1ModeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd1StartSpeedX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS11X")
                mXWriter.WriteString(Dsd1StartSpeedX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd1DriveSpeedX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS12X")
                mXWriter.WriteString(Dsd1DriveSpeedX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd1AccelerationTimeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS13X")
                mXWriter.WriteString(Dsd1AccelerationTimeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd1DecelerationTimeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS14X")
                mXWriter.WriteString(Dsd1DecelerationTimeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd1AccelerationRateX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS15X")
                mXWriter.WriteString(Dsd1AccelerationRateX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd1DecelerationRateX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS16X")
                mXWriter.WriteString(Dsd1DecelerationRateX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd1AccelerationIncreaseX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS17X")
                mXWriter.WriteString(Dsd1AccelerationIncreaseX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd2ModeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS20X")
                mXWriter.WriteString(Dsd2ModeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd2StartSpeedX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS21X")
                mXWriter.WriteString(Dsd2StartSpeedX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd2DriveSpeedX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS22X")
                mXWriter.WriteString(Dsd2DriveSpeedX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd2AccelerationTimeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS23X")
                mXWriter.WriteString(Dsd2AccelerationTimeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd2DecelerationTimeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS24X")
                mXWriter.WriteString(Dsd2DecelerationTimeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd2AccelerationRateX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS25X")
                mXWriter.WriteString(Dsd2AccelerationRateX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd2DecelerationRateX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS26X")
                mXWriter.WriteString(Dsd2DecelerationRateX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd2AccelerationIncreaseX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS27X")
                mXWriter.WriteString(Dsd2AccelerationIncreaseX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd3ModeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS30X")
                mXWriter.WriteString(Dsd3ModeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd3StartSpeedX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS31X")
                mXWriter.WriteString(Dsd3StartSpeedX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd3DriveSpeedX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS32X")
                mXWriter.WriteString(Dsd3DriveSpeedX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd3AccelerationTimeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS33X")
                mXWriter.WriteString(Dsd3AccelerationTimeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd3DecelerationTimeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS34X")
                mXWriter.WriteString(Dsd3DecelerationTimeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd3AccelerationRateX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS35X")
                mXWriter.WriteString(Dsd3AccelerationRateX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd3DecelerationRateX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS36X")
                mXWriter.WriteString(Dsd3DecelerationRateX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd3AccelerationIncreaseX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS37X")
                mXWriter.WriteString(Dsd3AccelerationIncreaseX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd4ModeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS40X")
                mXWriter.WriteString(Dsd4ModeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd4StartSpeedX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS41X")
                mXWriter.WriteString(Dsd4StartSpeedX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd4DriveSpeedX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS42X")
                mXWriter.WriteString(Dsd4DriveSpeedX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd4AccelerationTimeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS43X")
                mXWriter.WriteString(Dsd4AccelerationTimeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd4DecelerationTimeX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS44X")
                mXWriter.WriteString(Dsd4DecelerationTimeX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd4AccelerationRateX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS45X")
                mXWriter.WriteString(Dsd4AccelerationRateX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd4DecelerationRateX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS46X")
                mXWriter.WriteString(Dsd4DecelerationRateX.ToString)
                mXWriter.WriteEndElement()

                ' Dsd4AccelerationIncreaseX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "DS47X")
                mXWriter.WriteString(Dsd4AccelerationIncreaseX.ToString)
                mXWriter.WriteEndElement()

                ' Spd1SplitLengthX
                mXWriter.WriteStartElement("Conf")
                ' The four SP groups each write three fields, indexed 0 to 2.
                mXWriter.WriteAttributeString("Id", "SP10X")
                mXWriter.WriteString(Spd1SplitLengthX.ToString)
                mXWriter.WriteEndElement()

                ' Spd1PulseWidthX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP11X")
                mXWriter.WriteString(Spd1PulseWidthX.ToString)
                mXWriter.WriteEndElement()

                ' Spd1PulseCountX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP12X")
                mXWriter.WriteString(Spd1PulseCountX.ToString)
                mXWriter.WriteEndElement()

                ' Spd2SplitLengthX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP20X")
                mXWriter.WriteString(Spd2SplitLengthX.ToString)
                mXWriter.WriteEndElement()

                ' Spd2PulseWidthX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP21X")
                mXWriter.WriteString(Spd2PulseWidthX.ToString)
                mXWriter.WriteEndElement()

                ' Spd2PulseCountX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP22X")
                mXWriter.WriteString(Spd2PulseCountX.ToString)
                mXWriter.WriteEndElement()

                ' Spd3SplitLengthX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP30X")
                mXWriter.WriteString(Spd3SplitLengthX.ToString)
                mXWriter.WriteEndElement()

                ' Spd3PulseWidthX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP31X")
                mXWriter.WriteString(Spd3PulseWidthX.ToString)
                mXWriter.WriteEndElement()

                ' Spd3PulseCountX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP32X")
                mXWriter.WriteString(Spd3PulseCountX.ToString)
                mXWriter.WriteEndElement()

                ' Spd4SplitLengthX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP40X")
                mXWriter.WriteString(Spd4SplitLengthX.ToString)
                mXWriter.WriteEndElement()

                ' Spd4PulseWidthX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP41X")
                mXWriter.WriteString(Spd4PulseWidthX.ToString)
                mXWriter.WriteEndElement()

                ' Spd4PulseCountX
                mXWriter.WriteStartElement("Conf")
                mXWriter.WriteAttributeString("Id", "SP42X")
                mXWriter.WriteString(Spd4PulseCountX.ToString)
                mXWriter.WriteEndElement()

                'endウェルフォームタグ
                mXWriter.WriteEndElement()

                ' 閉じる
                mXWriter.Close()

            End Using

        Catch ex As System.Exception
            ' The message is logged and the exception is rethrown to the caller.
            Console.WriteLine(ex.Message)
            ' The exception is rethrown to the caller.
            Throw     ' 例外を再スローする。
        End Try
    End Sub
End Class
