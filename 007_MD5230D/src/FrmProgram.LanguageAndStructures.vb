' Switches the program form's visible captions and fonts to Japanese, and declares nested
' structures and delegate types for the rest of the FrmProgram class. FrmProgram_Jpn_Language only
' compares the imported Language value with Jpn_Language and assigns fixed text and fonts, so its
' result depends on Language being set before it runs. Most structures pair an enabled flag with a
' back colour, with checked, mode or per-axis flags added where needed.
Option Explicit On
Option Strict On

Imports GrapeCity.Win.MultiTouch
Imports MD5230D.ClsLanguage
Imports MD5230D.ClsProgList
Imports MD5230D.ClsSelect
Imports GrapeCity.Win.MultiTouch.TouchVisual

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies Japanese captions and fonts only when Language is Jpn_Language. Otherwise every
    ''' control keeps the text and font it already has. Each call creates a new Font object for
    ''' every control it changes.
    ''' </summary>
    Public Sub FrmProgram_Jpn_Language()

        ' There is no Else branch, so if Language holds any other value nothing is reset; captions
        ' already switched to Japanese stay Japanese.
        If Language = Jpn_Language Then
            Me.Text = "プログラム"
            ' The file-name label is the only control made bold. The other group boxes, buttons
            ' and check boxes get regular 9-point text.
            LblFileLabel.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Bold)
            LblFileLabel.Text = "ファイル名"

            ' The two axis titles use 10 points and full-width letters, while LblXAxis and
            ' LblYAxis below use 9 points and half-width letters; keep each control's own
            ' characters when editing.
            LblCmX_Title.Font = New Font("MS UI Gothic", 10.0!, Drawing.FontStyle.Regular)
            LblCmX_Title.Text = "Ｘ 軸"

            LblCmY_Title.Font = New Font("MS UI Gothic", 10.0!, Drawing.FontStyle.Regular)
            LblCmY_Title.Text = "Ｙ 軸"

            LblXAxis.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            LblXAxis.Text = "X 軸"

            LblYAxis.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            LblYAxis.Text = "Y 軸"

            ChkModeRun.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            ChkModeRun.Text = "実行モード"
            ChkTestModeRun.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            ChkTestModeRun.Text = "テストモード"

            ChkModeEdit.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            ChkModeEdit.Text = "編集モード"

            GbxRun.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            GbxRun.Text = "プログラム実行"

            BtnRunRun.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnRunRun.Text = "開始"
            BtnRunStep.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnRunStep.Text = "ステップ"
            BtnRunPause.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnRunPause.Text = "一時停止"
            BtnRunStop.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnRunStop.Text = "終了"

            GbxEdit.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            GbxEdit.Text = "編集"

            BtnEditCut.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnEditCut.Text = "切り取り"
            BtnEditCopy.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnEditCopy.Text = "コピー"
            BtnEditPaste.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnEditPaste.Text = "貼り付け"
            BtnEditUndo.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnEditUndo.Text = "元に戻す"
            BtnEditDelete.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnEditDelete.Text = "行削除"
            BtnEditInsert.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnEditInsert.Text = "行挿入"

            GbxUnit.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            GbxUnit.Text = "本体"

            BtnListDownload.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnListDownload.Text = "書込み"
            BtnListUpload.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnListUpload.Text = "読出し"
            BtnListCheck.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnListCheck.Text = "チェック"

            GbxFile.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            GbxFile.Text = "ファイル"

            BtnFileOpen.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnFileOpen.Text = "開く"
            BtnFileSave.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnFileSave.Text = "保存"
            BtnFileClose.Font = New Font("MS UI Gothic", 9.0!, Drawing.FontStyle.Regular)
            BtnFileClose.Text = "閉じる"

            ' The menu items use a different typeface at 8 points. In each caption the letter
            ' after the ampersand becomes the item's access key, so "切り取り(&X)" shows an underlined
            ' X that selects the item from the keyboard.
            TsmiCut.Font = New Font("メイリオ", 8.0!, Drawing.FontStyle.Regular)
            TsmiCut.Text = "切り取り(&X)"
            TsmiCopy.Font = New Font("メイリオ", 8.0!, Drawing.FontStyle.Regular)
            TsmiCopy.Text = "コピー(&C)"
            TsmiPaste.Font = New Font("メイリオ", 8.0!, Drawing.FontStyle.Regular)
            TsmiPaste.Text = "貼り付け(&V)"
            TsmiDelete.Font = New Font("メイリオ", 8.0!, Drawing.FontStyle.Regular)
            TsmiDelete.Text = "行削除(&D)"
            TsmiInsert.Font = New Font("メイリオ", 8.0!, Drawing.FontStyle.Regular)
            TsmiInsert.Text = "行挿入(&I)"
            TsmiUndo.Font = New Font("メイリオ", 8.0!, Drawing.FontStyle.Regular)
            TsmiUndo.Text = "元に戻す(&Z)"
        End If

    End Sub

    ''' <summary>
    ''' Pairs a grid cell's row and column index with an X,Y coordinate. Nothing here ties the
    ''' coordinate to a unit or origin.
    ''' </summary>
    Private Structure ColumnInfo
        Dim Row As Integer
        Dim Col As Integer

        ' 座標
        Dim X As Integer
        Dim Y As Integer
    End Structure

    ''' <summary>
    ''' Fix method signatures: two take no arguments and one takes a single Integer. Any method
    ''' passed in place of these types must match exactly.
    ''' </summary>
    Private Delegate Sub DelegateBtnRunRunBackColor()
    Private Delegate Sub DelegateSetInitParameters()
    Private Delegate Sub DelegateShowHilight(ByVal Value As Integer)

    ''' <summary>
    ''' Public, unlike most of these structures, so it can be exposed outside the form. It holds X
    ''' and Y activity flags separately from the checked, enabled and colour state.
    ''' </summary>
    Public Structure HomeSearch_Str
        Public StrHomeSearchActiveX As Boolean
        Public StrHomeSearchActiveY As Boolean
        Public StrChecked As Boolean
        Public StrEnabled As Boolean
        Public StrBackColor As Color
    End Structure

    ''' <summary>
    ''' Fields declared with Dim inside a Structure are Public in Visual Basic, so these fields can
    ''' be read and written anywhere in the class even though the type is Private.
    ''' </summary>
    Private Structure Jog_ABS_PositionSet_Str
        Dim StrEnabled As Boolean
        Dim StrBackColor As Color
    End Structure

    ''' <summary>
    ''' StrJogMode is a Short, so any mode value assigned from an Integer needs an explicit
    ''' conversion under Option Strict On.
    ''' </summary>
    Public Structure Jog_DriveMode_Str
        Public StrJogMode As Short
        Public StrChecked As Boolean
        Public StrEnabled As Boolean
        Public StrBackColor As Color
    End Structure

    Private Structure Jog_DriveStart_Str
        Dim StrEnabled As Boolean
        Dim StrBackColor As Color
    End Structure

    Private Structure Jog_DriveStop_Str
        Dim StrEnabled As Boolean
        Dim StrBackColor As Color
    End Structure

    Private Structure Jog_MotorFree_Str
        Dim StrJogMotorFreeActiveX As Boolean
        Dim StrJogMotorFreeActiveY As Boolean
        Dim StrEnabled As Boolean
        Dim StrBackColor As Color
    End Structure

    Private Structure Jog_Preset_Str
        Dim StrEnabled As Boolean
        Dim StrBackColor As Color
    End Structure

    ''' <summary>
    ''' Like the motor-free and home-search structures, it keeps one activity flag per axis next to
    ''' the shared enabled and colour state.
    ''' </summary>
    Private Structure Jog_SplitPulse_Str
        Dim StrJogSplitPulseActiveX As Boolean
        Dim StrJogSplitPulseActiveY As Boolean
        Dim StrEnabled As Boolean
        Dim StrBackColor As Color
    End Structure

    Private Structure LogicLocationCounter_Str

        Dim StrEnabled As Boolean
        Dim StrBackColor As Color
    End Structure

    ''' <summary>
    ''' Nothing here requires StartRow to be at most EndRow, or StartCol to be at most EndCol. Code
    ''' that walks the range must order the bounds itself.
    ''' </summary>
    Private Structure SelectedCellRange
        Dim StartRow As Integer
        Dim EndRow As Integer
        Dim StartCol As Integer
        Dim EndCol As Integer
    End Structure

    ''' <summary>
    ''' StrSpeedPattern is a Short, so an Integer source also needs an explicit conversion under
    ''' Option Strict On.
    ''' </summary>
    Public Structure SpeedSelect_Str
        Public StrSpeedPattern As Short
        Public StrChecked As Boolean
        Public StrEnabled As Boolean
        Public StrBackColor As Color
    End Structure

    ''' <summary>
    ''' Dgv is an untyped ArrayList, so under Option Strict On each item read from it must be cast
    ''' explicitly to its stored type. Row and Col record a cell position alongside the stored list.
    ''' </summary>
    Private Structure UndoRedo
        Dim Dgv As ArrayList
        Dim Row As Integer
        Dim Col As Integer
    End Structure

End Class
