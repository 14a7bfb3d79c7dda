''' <summary>
''' Validates one input from a command-program editor and helps format numeric WinForms text boxes.
''' The input is a command mnemonic, an axis letter, a text value and a min/max selector. Each
''' CheckInputItem… method reads the Value property, and Axis where the rule differs per axis. It
''' returns 0 when the input is acceptable and a SharedEnum.InputStatus code when it is not. Most
''' range checks parse Value directly, so numeric text should be confirmed first, for instance with
''' CheckInputItemMandatoryNumeric. Parse failures are written to the console with the class and
''' method name and rethrown, not turned into codes. GetCheckMaxValue supplies the bounds that match
''' several of these checks, and the KeyPress and focus helpers filter keystrokes and add or strip
''' digit grouping around editing.
''' </summary>
Public Class CheckItem
    Implements IDisposable
#Region " 定数、列挙、変数 "
#End Region

#Region " 初期処理 "
#End Region

#Region " プロパティ "
    Private _Command As String
    ''' <summary>
    ''' Only GetCheckMaxValue reads Command, to pick which pair of limits applies.
    ''' </summary>
    Public Property Command() As String
        Get
            Return _Command
        End Get
        Set(ByVal value As String)
            _Command = value
        End Set
    End Property
    Private _Axis As String
    ''' <summary>
    ''' "X" and "Y" select per-axis rules in CheckInputItemOutSignal, CheckProgramCommand and the
    ''' motion-command cases of GetCheckMaxValue. Any other text takes each method's fallback: every
    ''' signal value passes, the wider command list applies, or the bound stays 0.
    ''' </summary>
    Public Property Axis() As String
        Get
            Return _Axis
        End Get
        Set(ByVal value As String)
            _Axis = value
        End Set
    End Property
    Private _Value As String
    ''' <summary>
    ''' Most Check methods read this text. CheckProgramCommand also overwrites it with its
    ''' upper-case form.
    ''' </summary>
    Public Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal value As String)
            _Value = value
        End Set
    End Property
    Private _Mode As Integer
    ''' <summary>
    ''' GetCheckMaxValue compares Mode with SharedEnum.GetMinMax.Min/Max to choose a lower or upper
    ''' bound. Methods that take their own Mode parameter use that parameter, which shadows this
    ''' property inside them.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return _Mode
        End Get
        Set(ByVal value As Integer)
            _Mode = value
        End Set
    End Property
#End Region

#Region "Public関数"

    '-------------------------------------------------------------------------------
    '　機能：キー入力チェック（整数）
    '　引数：I　e           :KeyPressEventArgsオブジェクト
    '　戻値：対象外ならTrue
    '-------------------------------------------------------------------------------
    Public Function CheckKeyPressNumeric(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean

        ' True means the key is outside the allowed set. False means it may be typed.
        Dim RetValue As Boolean = False

        '数字とバックスペースとエンターキー以外は対象外とする。
        If ((e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And _
            e.KeyChar <> Chr(Keys.Back) And _
            e.KeyChar <> Chr(Keys.Enter)) Then
            ' Digits 0–9 (character codes 48 to 57), Backspace and Enter pass. For example 'a' or
            ' '.' yields True. Only the single keystroke is examined, never the text already in
            ' the box.
            RetValue = True
        End If

        Return RetValue

    End Function

    '-------------------------------------------------------------------------------
    '　機能：キー入力チェック（小数点数）
    '　引数：I　e           :KeyPressEventArgsオブジェクト
    '　戻値：対象外ならTrue
    '-------------------------------------------------------------------------------
    Public Function CheckKeyPressDecimalPoint(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean

        ' Same scheme as CheckKeyPressNumeric, but '.' replaces Enter, so Enter yields True here.
        ' Because only the keystroke is seen, a second '.' is accepted as well.
        Dim RetValue As Boolean = False

        '数字とバックスペースとピリオド（、）以外は対象外とする。
        If ((e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And _
            e.KeyChar <> Chr(Keys.Back) And _
            e.KeyChar <> "."c) Then
            RetValue = True
        End If

        Return RetValue

    End Function
    '-------------------------------------------------------------------------------
    '　機能：キー入力チェック（符号付き整数）
    '　引数：I　e           :KeyPressEventArgsオブジェクト
    '　戻値：対象外ならTrue
    '-------------------------------------------------------------------------------
    Public Function CheckKeyPressNumericSign(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean

        ' Digits, Backspace and '-' pass. Since the existing text is not examined, '-' is accepted
        ' at any position and any number of times. Enter and '.' yield True.
        Dim RetValue As Boolean = False

        '数字とバックスペースとマイナス以外は対象外とする。
        If ((e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And _
            e.KeyChar <> Chr(Keys.Back) And _
            e.KeyChar <> "-") Then
            RetValue = True
        End If

        Return RetValue

    End Function
    '-------------------------------------------------------------------------------
    '　機能：キー入力チェック（符号付き小数点数）
    '　引数：I　e           :KeyPressEventArgsオブジェクト
    '　戻値：対象外ならTrue
    '-------------------------------------------------------------------------------
    Public Function CheckKeyPressSignDecimalPoint(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean

        ' Accepts the union of the decimal and signed sets: digits, Backspace, '.' and '-'. Enter
        ' yields True.
        Dim RetValue As Boolean = False

        '数字とバックスペースとピリオドとマイナス以外は対象外とする。
        If ((e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And _
            e.KeyChar <> Chr(Keys.Back) And _
            e.KeyChar <> "."c And _
            e.KeyChar <> "-") Then
            RetValue = True
        End If

        Return RetValue

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（必須・整数）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemMandatoryNumeric(Optional ByVal Value1 As String = "") As Integer

        ' Stays 0 (valid) unless the text fails to parse.
        Dim Err As Integer = 0
        Dim Data As String = ""
        Try

            ' An empty argument, the default, means "check Me.Value". In VB, Nothing compares
            ' equal to "", so Nothing also falls back. A caller therefore cannot test an empty
            ' string through this argument; the property is tested instead.
            If Value1 <> "" Then
                Data = Value1
            Else
                Data = Me.Value
            End If

            ' The parsed number is discarded; only whether parsing succeeded matters. Parsing is
            ' done as Double, so text such as "12.5" or "1e3" also yields 0.
            Dim Value As Long = 0
            Try
                ' TryParse's out parameter is Double while Value is Long. VB copies the parsed
                ' Double back into the Long with a narrowing conversion, so a number beyond Long's
                ' range raises OverflowException. The inner Catch reports that as NumericError
                ' too.
                If Not Double.TryParse(Data, Value) Then
                    Err = SharedEnum.InputStatus.NumericError
                End If
            Catch oex As OverflowException
                Err = SharedEnum.InputStatus.NumericError
            End Try

        Catch ex As Exception
            ' Any other exception is logged with class and method name and rethrown. The Finally
            ' assignment below does not stop it from propagating.
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            ' Assigning the function name in Finally sets the result on the normal path. The same
            ' pattern closes every Check method here.
            CheckInputItemMandatoryNumeric = Err
        End Try

    End Function


    '-------------------------------------------------------------------------------
    '　機能：入力チェック（位置指定系）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemPosition() As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' Value must already parse as Double, or Double.Parse throws FormatException, which is
            ' logged and rethrown. The bounds are inclusive: a value equal to
            ' CmdPrgmPositionMinValue or CmdPrgmPositionMaxValue passes. These are the same
            ' constants GetCheckMaxValue converts for POS and WTP.
            If Double.Parse(Value) < CmdPrgmPositionMinValue Or Double.Parse(Value) > CmdPrgmPositionMaxValue Then
                Err = SharedEnum.InputStatus.RangeError
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemPosition = Err
        End Try

    End Function


    '-------------------------------------------------------------------------------
    '　機能：入力チェック（位置指定系）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemPosition(ByVal Mode As Integer, ByVal RangeFrom As Double, ByVal RangeTo As Double) As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' The caller supplies inclusive bounds. For example, RangeFrom 0 and RangeTo 100 with
            ' Value "150" fails, while "100" passes.
            If Double.Parse(Value) < RangeFrom Or Double.Parse(Value) > RangeTo Then
                ' Mode 1 gives RangeError. Any other Mode, including 0, gives RangeError2, so the
                ' caller chooses which message code applies.
                If Mode = 1 Then
                    Err = SharedEnum.InputStatus.RangeError
                Else
                    Err = SharedEnum.InputStatus.RangeError2
                End If
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemPosition = Err
        End Try

    End Function


    '-------------------------------------------------------------------------------
    '　機能：入力チェック（正の最大値系）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemPosition(ByVal Sign As String, ByVal MaxValue As Double) As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' The lower bound is fixed at 0 and the upper bound comes from the caller, both
            ' inclusive. With MaxValue 10, "-0.5" and "10.1" give RangeError3 and "10" passes.
            If Double.Parse(Value) < 0.0R Or Double.Parse(Value) > MaxValue Then
                Err = SharedEnum.InputStatus.RangeError3
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemPosition = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（位置指定系（行番号）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemLine() As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' Integer.Parse accepts only whole-number text. "1.5" throws instead of returning a
            ' code, while "0" or "1001" gives RangeError.
            If Integer.Parse(Value) < 1 Or Integer.Parse(Value) > 1000 Then
                Err = SharedEnum.InputStatus.RangeError
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemLine = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（必須：文字列）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemMandatoryString() As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' VB's "=" treats Nothing as "", so a null Value also gives MandatoryStringError here.
            If Me.Value = "" Then
                Err = SharedEnum.InputStatus.MandatoryStringError
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemMandatoryString = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（方向）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemDirection() As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' The empty Then branch means "accepted". Only the exact strings "+" or "-" pass;
            ' anything else, including empty text, gives DirectionError.
            If Me.Value = "+" OrElse Me.Value = "-" Then
            Else
                Err = SharedEnum.InputStatus.DirectionError
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemDirection = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（出力信号番号）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemOutSignal() As Integer

        Dim Err As Integer

        Try

            Err = 0
            ' Comparison is on the exact two-character text, so "1" fails where "01" passes. A
            ' rejected code is reported with the shared MandatoryStringError status.
            Dim Val As String = Me.Value

            ' For X, the accepted codes are 01, 02, 11, 12, 21, 22, 31 and 32.
            If Me.Axis = "X" Then
                If Val = "01" OrElse Val = "02" OrElse Val = "11" OrElse Val = "12" OrElse Val = "21" OrElse Val = "22" OrElse Val = "31" OrElse Val = "32" Then
                Else
                    Err = SharedEnum.InputStatus.MandatoryStringError
                End If
            ElseIf Me.Axis = "Y" Then
                ' For Y, the accepted codes are 01, 02, 11, 12, 23, 24 and 33. For any Axis other
                ' than X or Y, Err stays 0 and every value passes.
                If Val = "01" OrElse Val = "02" OrElse Val = "11" OrElse Val = "12" OrElse Val = "23" OrElse Val = "24" OrElse Val = "23" OrElse Val = "33" Then
                Else
                    Err = SharedEnum.InputStatus.MandatoryStringError
                End If
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemOutSignal = Err
        End Try

    End Function
    ''' <summary>
    ''' Checks against narrower sets than the parameterless overload: X allows 01 and 02, Y allows
    ''' 11 and 12, and other axes accept anything.
    ''' </summary>
    Public Function CheckInputItemOutSignal(ByVal Mode As String) As Integer

        Dim Err As Integer

        Try

            Err = 0
            ' A null Value becomes "", and short text is left-padded with zeros. For example "1"
            ' becomes "01" and passes for X, while "" becomes "00" and fails on both axes. Text
            ' longer than two characters is not shortened, so "001" fails.
            Dim Val As String = If(Value, "").PadLeft(2, "0"c)
            If Me.Axis = "X" Then
                If Val.Equals("01") OrElse Val.Equals("02") Then
                Else
                    Err = SharedEnum.InputStatus.MandatoryStringError
                End If
            ElseIf Me.Axis = "Y" Then
                If Val.Equals("11") OrElse Val.Equals("12") Then
                Else
                    Err = SharedEnum.InputStatus.MandatoryStringError
                End If
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemOutSignal = Err
        End Try

    End Function
    '-------------------------------------------------------------------------------
    '　機能：入力チェック（ON/OFFレベル）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemOnOffLevel() As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' Only the exact strings "On" or "Off" pass.
            If Me.Value = "On" OrElse Me.Value = "Off" Then
            Else
                Err = SharedEnum.InputStatus.MandatoryStringError
            End If


        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemOnOffLevel = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（パルス幅）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemPulseWidth() As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' Integer.Parse throws on non-integer text. "70000" parses as an Integer but falls
            ' outside 1 to 65535, so it gives RangeError.
            If Integer.Parse(Value) >= 1 AndAlso Integer.Parse(Value) <= 65535 Then
            Else
                Err = SharedEnum.InputStatus.RangeError
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemPulseWidth = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（入力信号Hi/Lowレベル）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemHighLowLevel() As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' Only the exact strings "Hi" or "Low" pass.
            If Me.Value = "Hi" OrElse Me.Value = "Low" Then
            Else
                Err = SharedEnum.InputStatus.MandatoryStringError
            End If


        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemHighLowLevel = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（入力信号激番号X)予約を引くと26
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemInPortNoX() As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' Eighteen two-character codes pass: 01–06, 11–16 and 21–26. Leading zeros are
            ' required, so "1" fails.
            If Me.Value = "01" OrElse Me.Value = "02" _
            OrElse Me.Value = "03" OrElse Me.Value = "04" OrElse Me.Value = "05" OrElse Me.Value = "06" _
            OrElse Me.Value = "11" OrElse Me.Value = "12" OrElse Me.Value = "13" OrElse Me.Value = "14" OrElse Me.Value = "15" OrElse Me.Value = "16" _
            OrElse Me.Value = "21" OrElse Me.Value = "22" OrElse Me.Value = "23" OrElse Me.Value = "24" OrElse Me.Value = "25" OrElse Me.Value = "26" Then
            Else
                Err = SharedEnum.InputStatus.MandatoryStringError
            End If


        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemInPortNoX = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（入力信号激番号Y)予約を引くと26
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemInPortNoY() As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' Accepts the same eighteen codes as CheckInputItemInPortNoX.
            If Me.Value = "01" OrElse Me.Value = "02" _
            OrElse Me.Value = "03" OrElse Me.Value = "04" OrElse Me.Value = "05" OrElse Me.Value = "06" _
            OrElse Me.Value = "11" OrElse Me.Value = "12" OrElse Me.Value = "13" OrElse Me.Value = "14" OrElse Me.Value = "15" OrElse Me.Value = "16" _
            OrElse Me.Value = "21" OrElse Me.Value = "22" OrElse Me.Value = "23" OrElse Me.Value = "24" OrElse Me.Value = "25" OrElse Me.Value = "26" Then
            Else
                Err = SharedEnum.InputStatus.MandatoryStringError
            End If


        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemInPortNoY = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（ラベルカテゴリ(J,P,S)）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemLabelCaregory() As Integer

        Dim Err As Integer

        Try

            Err = 0
            Dim Val As String

            '空白なら入力チェックをスルー
            If Me.Value Is Nothing OrElse Me.Value = "" Then
                ' An empty or null label is optional and returns 0 without further checks.
                Exit Try
            End If


            ' Every label must be exactly three characters, for example "J05"; "J5" gives
            ' MandatoryStringError.
            If Not Me.Value.Length = 3 Then
                Err = SharedEnum.InputStatus.MandatoryStringError
            End If

            If Err = 0 Then
                ' The category letter is upper-cased, so "p12" passes as P while "X12" fails. The
                ' two trailing characters are not checked here; the J, S and P label methods below
                ' validate them.
                Val = Me.Value.Substring(0, 1).ToUpper

                If Not Val = "J" And Not Val = "P" And Not Val = "S" Then
                    Err = SharedEnum.InputStatus.MandatoryStringError
                End If

            End If


        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemLabelCaregory = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（ジャンプ先ラベルカテゴリ(J)）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemJumpLabelCategory() As Integer

        Dim Err As Integer

        Try

            Err = 0
            Dim Val As String

            ' There is no empty guard, so Value must hold at least one character. "" throws
            ' ArgumentOutOfRangeException and Nothing throws NullReferenceException; both are
            ' logged and rethrown. Only the first letter is tested, so "J" alone or "JXYZ" passes.
            Val = Me.Value.Substring(0, 1).ToUpper

            If Val <> "J" Then
                Err = SharedEnum.InputStatus.JLabelInputError
            End If


        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemJumpLabelCategory = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（ジャンプラベル）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemJmpLabel() As Integer

        Dim Err As Integer

        Try

            Err = 0
            Dim Val As String
            Dim Val2 As String

            '空白なら入力チェックをスルー
            If Me.Value Is Nothing OrElse Me.Value = "" Then
                ' An empty label is optional, so 0 is returned.
                Exit Try
            End If


            If Not Me.Value.Length = 3 Then
                ' A wrong length reports MandatoryStringError, not the J-specific code.
                Err = SharedEnum.InputStatus.MandatoryStringError
            End If

            If Err = 0 Then
                Val = Me.Value.Substring(0, 1).ToUpper
                ' Trace for "J05": Val is "J" and Val2 is "05".
                Val2 = Me.Value.Substring(1, 2)
                If Not Val = "J" Then
                    ' Labels of another category, such as "P05", return 0 here and are left to
                    ' CheckInputItemPrgLabel or CheckInputItemSubLabel.
                    Exit Try
                End If

                If Err = 0 Then

                    ' Val2 is always two characters, so the numeric check tests Val2 and not the
                    ' Value property. "JAB" fails here and is mapped to JLabelInputError.
                    Err = CheckInputItemMandatoryNumeric(Val2)
                    If Err <> 0 Then
                        Err = SharedEnum.InputStatus.JLabelInputError
                    End If

                End If

                If Err = 0 Then

                    ' For "J05", the number 5 must lie within
                    ' CmdPrgmJmpLabelMin..CmdPrgmJmpLabelMax inclusive.
                    If Integer.Parse(Val2) >= CmdPrgmJmpLabelMin AndAlso Integer.Parse(Val2) <= CmdPrgmJmpLabelMax Then
                    Else
                        Err = SharedEnum.InputStatus.JLabelInputError
                    End If

                End If

            End If


        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemJmpLabel = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（サブラベル(S)）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemSubLabel() As Integer

        Dim Err As Integer

        Try

            Err = 0
            Dim Val As String
            Dim Val2 As String

            '空白なら入力チェックをスルー
            If Me.Value Is Nothing OrElse Me.Value = "" Then
                ' Same structure as CheckInputItemJmpLabel, for S labels. An empty value passes.
                Exit Try
            End If


            If Not Me.Value.Length = 3 Then
                ' A wrong length still gives MandatoryStringError.
                Err = SharedEnum.InputStatus.MandatoryStringError
            End If

            If Err = 0 Then
                Val = Me.Value.Substring(0, 1).ToUpper
                Val2 = Me.Value.Substring(1, 2)
                If Not Val = "S" Then
                    ' Non-S labels such as "J05" return 0 and are not judged here.
                    Exit Try
                End If

                If Err = 0 Then

                    ' "SAB" fails the numeric test and becomes SLabelInputError.
                    Err = CheckInputItemMandatoryNumeric(Val2)
                    If Err <> 0 Then
                        Err = SharedEnum.InputStatus.SLabelInputError
                    End If

                End If

                If Err = 0 Then

                    ' For "S07", the number 7 must lie within
                    ' CmdPrgmSubLabelMin..CmdPrgmSubLabelMax inclusive.
                    If Integer.Parse(Val2) >= CmdPrgmSubLabelMin AndAlso Integer.Parse(Val2) <= CmdPrgmSubLabelMax Then
                    Else
                        Err = SharedEnum.InputStatus.SLabelInputError
                    End If

                End If

            End If


        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemSubLabel = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（プログラム・ラベル）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemPrgLabel() As Integer

        Dim Err As Integer

        Try

            Err = 0
            Dim Val As String
            Dim Val2 As String

            '空白なら入力チェックをスルー
            If Me.Value Is Nothing OrElse Me.Value = "" Then
                ' Same structure as CheckInputItemJmpLabel, for P labels. An empty value passes.
                Exit Try
            End If


            If Not Me.Value.Length = 3 Then
                Err = SharedEnum.InputStatus.MandatoryStringError
            End If

            If Err = 0 Then
                Val = Me.Value.Substring(0, 1).ToUpper
                Val2 = Me.Value.Substring(1, 2)
                If Not Val = "P" Then
                    ' Non-P labels return 0 here, so a J or S label is never rejected by this
                    ' method.
                    Exit Try
                End If

                If Err = 0 Then

                    ' "PAB" fails the numeric test and becomes PLabelInputError.
                    Err = CheckInputItemMandatoryNumeric(Val2)
                    If Err <> 0 Then
                        Err = SharedEnum.InputStatus.PLabelInputError
                    End If

                End If

                If Err = 0 Then

                    ' For "P03", the number 3 must lie within
                    ' CmdPrgmPrgLabelMin..CmdPrgmPrgLabelMax inclusive.
                    If Integer.Parse(Val2) >= CmdPrgmPrgLabelMin AndAlso Integer.Parse(Val2) <= CmdPrgmPrgLabelMax Then
                    Else
                        Err = SharedEnum.InputStatus.PLabelInputError
                    End If

                End If

            End If


        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemPrgLabel = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（繰り返し回数）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemRpt(ByVal Mode As Integer) As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' Uses the same bounds GetCheckMaxValue returns for REP. Value must parse as Double or
            ' the call throws.
            If Double.Parse(Value) < CmdPrgmRepMin OrElse Double.Parse(Value) > CmdPrgmRepMax Then
                ' Mode 1 gives RangeError and Mode 2 gives RangeError2. Any other Mode leaves 0,
                ' even for an out-of-range value. Timer, DriveSpeed and SpdCategory below follow
                ' the same rule.
                If Mode = 1 Then
                    Err = SharedEnum.InputStatus.RangeError
                ElseIf Mode = 2 Then
                    Err = SharedEnum.InputStatus.RangeError2
                End If
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemRpt = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（Timer）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemTimer(ByVal Mode As Integer) As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' The inclusive range 1 to 65535 matches the TIM bounds in GetCheckMaxValue. For
            ' example, "0" or "65536" is out of range.
            If Double.Parse(Value) < 1 OrElse Double.Parse(Value) > 65535 Then
                If Mode = 1 Then
                    Err = SharedEnum.InputStatus.RangeError
                ElseIf Mode = 2 Then
                    Err = SharedEnum.InputStatus.RangeError2
                End If
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemTimer = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（駆動速度）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemDriveSpeed(ByVal Mode As Integer) As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' The inclusive range 1 to 500000 matches the SPD bounds in GetCheckMaxValue.
            If Double.Parse(Value) < 1 OrElse Double.Parse(Value) > 500000 Then
                If Mode = 1 Then
                    Err = SharedEnum.InputStatus.RangeError
                ElseIf Mode = 2 Then
                    Err = SharedEnum.InputStatus.RangeError2
                End If
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemDriveSpeed = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：入力チェック（SPDカテゴリー）
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckInputItemSpdCategory(ByVal Mode As Integer) As Integer

        Dim Err As Integer

        Try

            Err = 0

            ' Integer.Parse rejects decimal text by throwing. The bounds match those
            ' GetCheckMaxValue returns for SSP.
            If Integer.Parse(Value) < CmdPrgmSpdCategoryMin Or Integer.Parse(Value) > CmdPrgmSpdCategoryMax Then
                If Mode = 1 Then
                    Err = SharedEnum.InputStatus.RangeError
                ElseIf Mode = 2 Then
                    Err = SharedEnum.InputStatus.RangeError2
                End If
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckInputItemSpdCategory = Err
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：プログラムコマンドチェック
    '　引数：なし
    '　戻値：エラーコード
    '-------------------------------------------------------------------------------
    Public Function CheckProgramCommand() As Integer

        Dim Err As Integer

        Try

            Err = 0
            ' Upper-cases Value in place, so the property keeps the normalized text after the
            ' call; "abs" stays "ABS". A null Value throws NullReferenceException, which is logged
            ' and rethrown.
            Value = Value.ToUpper()

            ' Axis X accepts only the shorter mnemonic list. Every other Axis, including Y and
            ' empty, also accepts LNI, CEN, CWI and CCW, the commands GetCheckMaxValue bounds with
            ' the IpConf limits.
            If Axis = "X" Then
                If Not Value.Equals("ABS") AndAlso Not Value.Equals("INC") AndAlso Not Value.Equals("ABB") AndAlso Not Value.Equals("ICB") AndAlso Not Value.Equals("HMB") AndAlso Not Value.Equals("ABA") AndAlso Not Value.Equals("ICA") AndAlso Not Value.Equals("CNT") AndAlso Not Value.Equals("SST") AndAlso Not Value.Equals("IST") AndAlso Not Value.Equals("HOM") AndAlso Not Value.Equals("OUT") AndAlso Not Value.Equals("OTP") AndAlso Not Value.Equals("IJP") AndAlso Not Value.Equals("PJP") AndAlso Not Value.Equals("JMP") AndAlso Not Value.Equals("JSR") AndAlso Not Value.Equals("RET") AndAlso Not Value.Equals("REP") AndAlso Not Value.Equals("RED") AndAlso Not Value.Equals("END") AndAlso Not Value.Equals("NOP") AndAlso Not Value.Equals("TIM") AndAlso Not Value.Equals("SPD") AndAlso Not Value.Equals("POS") AndAlso Not Value.Equals("SSP") AndAlso Not Value.Equals("PST") AndAlso Not Value.Equals("WTE") AndAlso Not Value.Equals("WTP") AndAlso Not Value.Equals("RNY") AndAlso Not Value.Equals("WTY") Then
                    Err = SharedEnum.InputStatus.InputCommandError
                End If
            Else
                If Not Value.Equals("ABS") AndAlso Not Value.Equals("INC") AndAlso Not Value.Equals("ABB") AndAlso Not Value.Equals("ICB") AndAlso Not Value.Equals("HMB") AndAlso Not Value.Equals("ABA") AndAlso Not Value.Equals("ICA") AndAlso Not Value.Equals("CNT") AndAlso Not Value.Equals("SST") AndAlso Not Value.Equals("IST") AndAlso Not Value.Equals("HOM") AndAlso Not Value.Equals("OUT") AndAlso Not Value.Equals("OTP") AndAlso Not Value.Equals("IJP") AndAlso Not Value.Equals("PJP") AndAlso Not Value.Equals("JMP") AndAlso Not Value.Equals("JSR") AndAlso Not Value.Equals("RET") AndAlso Not Value.Equals("REP") AndAlso Not Value.Equals("RED") AndAlso Not Value.Equals("END") AndAlso Not Value.Equals("NOP") AndAlso Not Value.Equals("TIM") AndAlso Not Value.Equals("SPD") AndAlso Not Value.Equals("POS") AndAlso Not Value.Equals("SSP") AndAlso Not Value.Equals("PST") AndAlso Not Value.Equals("WTE") AndAlso Not Value.Equals("WTP") AndAlso Not Value.Equals("RNY") AndAlso Not Value.Equals("WTY") AndAlso Not Value.Equals("LNI") AndAlso Not Value.Equals("CEN") AndAlso Not Value.Equals("CWI") AndAlso Not Value.Equals("CCW") Then
                    Err = SharedEnum.InputStatus.InputCommandError
                End If
            End If

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            CheckProgramCommand = Err
        End Try

    End Function

    ''' <summary>
    ''' Despite the name, returns the lower or upper bound chosen by the Mode property. Command
    ''' selects the pair of limits, and Axis selects the X or Y scale numerator and denominator. The
    ''' result is 0 when Mode is neither Min nor Max, when a motion command has an Axis other than X
    ''' or Y, or when Command is not listed.
    ''' </summary>
    Public Function GetCheckMaxValue() As Double

        ' A new ComPort is created on every call, and the shown code uses it only for
        ' GetPositionDispValue2.
        Dim ComPort As New ComPort
        Dim Rtn As Double = 0.0R
        Try
            Select Case Command
                ' These motion commands bound their value by the CmdMovingPulse limits, passed
                ' with the scale factors of the selected axis.
                Case "ABS", "INC", "ABA", "ICA", "ABB", "ICB"
                    If Axis = "X" Then
                        If Mode = SharedEnum.GetMinMax.Min Then
                            Rtn = ComPort.GetPositionDispValue2(CmdMovingPulseMinValue, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                        ElseIf Mode = SharedEnum.GetMinMax.Max Then
                            Rtn = ComPort.GetPositionDispValue2(CmdMovingPulseMaxValue, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                        End If
                    ElseIf Axis = "Y" Then
                        If Mode = SharedEnum.GetMinMax.Min Then
                            Rtn = ComPort.GetPositionDispValue2(CmdMovingPulseMinValue, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                        ElseIf Mode = SharedEnum.GetMinMax.Max Then
                            Rtn = ComPort.GetPositionDispValue2(CmdMovingPulseMaxValue, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                        End If
                    End If

                ' POS and WTP use the CmdPrgmPosition limits, the same pair
                ' CheckInputItemPosition() compares against, here passed with the axis scale
                ' factors.
                Case "POS", "WTP"
                    If Axis = "X" Then
                        If Mode = SharedEnum.GetMinMax.Min Then
                            Rtn = ComPort.GetPositionDispValue2(CmdPrgmPositionMinValue, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                        ElseIf Mode = SharedEnum.GetMinMax.Max Then
                            Rtn = ComPort.GetPositionDispValue2(CmdPrgmPositionMaxValue, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                        End If
                    ElseIf Axis = "Y" Then
                        If Mode = SharedEnum.GetMinMax.Min Then
                            Rtn = ComPort.GetPositionDispValue2(CmdPrgmPositionMinValue, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                        ElseIf Mode = SharedEnum.GetMinMax.Max Then
                            Rtn = ComPort.GetPositionDispValue2(CmdPrgmPositionMaxValue, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                        End If
                    End If

                ' CEN, CCW and CWI share the CmdIpConfPrmLimit pair.
                Case "CEN", "CCW", "CWI"
                    ' IW4
                    If Axis = "X" Then
                        If Mode = SharedEnum.GetMinMax.Min Then
                            Rtn = ComPort.GetPositionDispValue2(CmdIpConfPrmLimitMinValue, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                        ElseIf Mode = SharedEnum.GetMinMax.Max Then
                            Rtn = ComPort.GetPositionDispValue2(CmdIpConfPrmLimitMaxValue, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                        End If
                    ElseIf Axis = "Y" Then
                        If Mode = SharedEnum.GetMinMax.Min Then
                            Rtn = ComPort.GetPositionDispValue2(CmdIpConfPrmLimitMinValue, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                        ElseIf Mode = SharedEnum.GetMinMax.Max Then
                            Rtn = ComPort.GetPositionDispValue2(CmdIpConfPrmLimitMaxValue, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                        End If
                    End If

                ' LNI has its own CmdLniIpConfPrmLimit pair, handled the same way per axis.
                Case "LNI"
                    ' IW4
                    If Axis = "X" Then
                        If Mode = SharedEnum.GetMinMax.Min Then
                            Rtn = ComPort.GetPositionDispValue2(CmdLniIpConfPrmLimitMinValue, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                        ElseIf Mode = SharedEnum.GetMinMax.Max Then
                            Rtn = ComPort.GetPositionDispValue2(CmdLniIpConfPrmLimitMaxValue, PrmPulseScaleNumerationX, PrmPulseScaleDenominationX)
                        End If
                    ElseIf Axis = "Y" Then
                        If Mode = SharedEnum.GetMinMax.Min Then
                            Rtn = ComPort.GetPositionDispValue2(CmdLniIpConfPrmLimitMinValue, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                        ElseIf Mode = SharedEnum.GetMinMax.Max Then
                            Rtn = ComPort.GetPositionDispValue2(CmdLniIpConfPrmLimitMaxValue, PrmPulseScaleNumerationY, PrmPulseScaleDenominationY)
                        End If
                    End If


                ' SPD, REP, SSP and TIM return fixed bounds that ignore Axis and skip scale
                ' conversion. They match CheckInputItemDriveSpeed, CheckInputItemRpt,
                ' CheckInputItemSpdCategory and CheckInputItemTimer.
                Case "SPD"
                    If Mode = SharedEnum.GetMinMax.Min Then
                        Rtn = 1
                    ElseIf Mode = SharedEnum.GetMinMax.Max Then
                        Rtn = 500000
                    End If
                Case "REP"
                    If Mode = SharedEnum.GetMinMax.Min Then
                        Rtn = CmdPrgmRepMin
                    ElseIf Mode = SharedEnum.GetMinMax.Max Then
                        Rtn = CmdPrgmRepMax
                    End If
                Case "SSP"
                    If Mode = SharedEnum.GetMinMax.Min Then
                        Rtn = CmdPrgmSpdCategoryMin
                    ElseIf Mode = SharedEnum.GetMinMax.Max Then
                        Rtn = CmdPrgmSpdCategoryMax
                    End If
                Case "TIM"
                    If Mode = SharedEnum.GetMinMax.Min Then
                        Rtn = 1
                    ElseIf Mode = SharedEnum.GetMinMax.Max Then
                        Rtn = 65535
                    End If
                Case Else
                    Rtn = 0
            End Select

        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            GetCheckMaxValue = Rtn
        End Try

    End Function
    ''' <summary>
    ''' Splits text of the form "a ; b" or "a ; b ; c", where each ';' has exactly one character on
    ''' each side. For "AB ; 12 ; 34", Pos1 is 3 and Pos2 is 8, giving {"AB", "12", "34"}. The
    ''' parameter named Value shadows the Value property.
    ''' </summary>
    Public Function SetDataPrgmParameter(ByVal Value As String) As String()

        Dim Data() As String = New String() {""}
        Dim Pos1 As Integer
        Dim Pos2 As Integer

        Try

            ' Text without ';' returns the initial one-element array {""}.
            Pos1 = Value.IndexOf(";")
            If Pos1 = -1 Then
                '未設定。
                Exit Try
            End If

            ReDim Data(0)
            ' Pos1 - 1 drops the character before ';'. If ';' is the first character, the length
            ' is -1, so ArgumentOutOfRangeException is logged and rethrown.
            Data(0) = Value.Substring(0, Pos1 - 1)

            ' Only the first two semicolons split the text. Anything after the second, including
            ' more semicolons, goes into Data(2).
            Pos2 = Value.IndexOf(";", Pos1 + 1)
            If Pos2 = -1 Then
                ReDim Preserve Data(UBound(Data) + 1)
                ' With one ';', the second part starts two characters after it, skipping ';' and
                ' the following character.
                Data(1) = Value.Substring(Pos1 + 2)
            Else
                ReDim Preserve Data(UBound(Data) + 2)
                ' The length Pos2 - Pos1 - 3 removes the character after the first ';' and the one
                ' before the second. In the example that is Substring(5, 2), which is "12".
                Data(1) = Value.Substring(Pos1 + 2, Pos2 - Pos1 - 3)
                Data(2) = Value.Substring(Pos2 + 2)
            End If


        Catch ex As Exception
            Console.WriteLine((ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name))
            Throw
        Finally
            SetDataPrgmParameter = Data
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：テキストボックス編集制御（選択時）
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub SetTextBoxGotFocus(ByVal Control As System.Windows.Forms.TextBox)

        Dim Data As Integer = 0

        '数字は3桁ずつの区切りのカンマを見せずに編集する。
        If Control.Text <> "" Then
            ' Removes grouping commas so the raw number is edited; "1,234" becomes "1234".
            Control.Text = Control.Text.Replace(",", "")
        End If
        'テキストボックスに入力するときはテキストボックスのエリア内の文字であれば選択モードにして上書きとする。
        Control.SelectionStart = 0
        ' Selecting the whole text makes the first keystroke replace it.
        Control.SelectionLength = Control.TextLength

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：テキストボックス編集制御（選択時）
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub SetTextBoxGotFocus(ByVal Control As System.Windows.Forms.TextBox, ByVal Formatting As String)

        ' Receives the parse result but serves only as a success test; the text itself is reparsed
        ' below.
        Dim Value As Double = 0.0R

        '数字は3桁ずつの区切りのカンマを見せずに編集する。
        If Control.Text <> "" AndAlso Double.TryParse(Control.Text, Value) Then
            ' Parses the text (TryParse accepts comma group separators), reformats it with
            ' Formatting, then strips commas again. With "#,##0.00", "1,234.5" becomes "1,234.50"
            ' and then "1234.50". Text that does not parse is left as it is.
            Control.Text = Double.Parse(Control.Text.Replace(",", "")).ToString(Formatting).Replace(",", "")
        End If
        'テキストボックスに入力するときはテキストボックスのエリア内の文字であれば選択モードにして上書きとする。
        Control.SelectionStart = 0
        Control.SelectionLength = Control.TextLength

    End Sub

    ''' <summary>
    ''' Selects the whole text as a side effect, then returns the number rounded the way Formatting
    ''' displays it. With "0.0", "12.34" returns 12.3. Empty or non-numeric text returns 0.0.
    ''' </summary>
    Public Function GetTextBoxDispData(ByVal Control As System.Windows.Forms.TextBox, ByVal Formatting As String) As Double

        'テキストボックスに入力するときはテキストボックスのエリア内の文字であれば選択モードにして上書きとする。
        Control.SelectionStart = 0
        Control.SelectionLength = Control.TextLength
        Dim Value As Double = 0.0R

        '数字は3桁ずつの区切りのカンマを見せずに編集する。
        If Control.Text <> "" AndAlso Double.TryParse(Control.Text, Value) Then
            Return CDbl(Double.Parse(Control.Text.Replace(",", "")).ToString(Formatting).Replace(",", ""))
        End If
        Return 0.0R

    End Function

    '-------------------------------------------------------------------------------
    '　機能：テキストボックス編集制御（非選択時）
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub SetTextBoxLostFocus(ByVal Control As System.Windows.Forms.TextBox)

        ' Only text that parses as a whole Long gets grouping; "1234567" becomes "1,234,567". Text
        ' that already contains commas fails Long.TryParse and is left unchanged, as is decimal
        ' text such as "1.5".
        Dim Value As Long = 0
        '空白じゃない場合、数字は3桁ずつの区切りのカンマを見えるようにする。
        If Long.TryParse(Control.Text, Value) Then Control.Text = Long.Parse(Control.Text).ToString("#,##0")

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：テキストボックス編集制御（非選択時）
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub SetTextBoxLostFocus(ByVal Control As System.Windows.Forms.TextBox, ByVal Formatting As String)

        ' Any text that parses as Double is reformatted. With "#,##0.000", "1234.5" becomes
        ' "1,234.500"; empty or non-numeric text stays unchanged.
        Dim Value As Double = 0.0R
        '空白じゃない場合、数字は3桁ずつの区切りのカンマを見えるようにする。
        If Double.TryParse(Control.Text, Value) Then Control.Text = Double.Parse(Control.Text).ToString(Formatting)

    End Sub

#End Region

#Region "Private関数"


#End Region

#Region " IDisposable Support "
    ''' <summary>
    ''' Set by Dispose(Boolean). The class holds nothing to release, so the flag only records that
    ''' disposal ran.
    ''' </summary>
    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Repeated calls are harmless, because the disposing branch is empty and only the flag
        ' changes.
        If Not Me.disposedValue Then
            If disposing Then
            End If

        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region
End Class
