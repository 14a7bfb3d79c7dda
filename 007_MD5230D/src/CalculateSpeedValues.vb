' Computes motion-profile speed parameters. A caller sets the speed, time and mode properties,
' picks a result with CalculateMode, and calls Calculate, which dispatches to one private formula
' per result. The rate and increase calculations clamp their result, store it back into the
' matching property and return it, so later calls read those stored values. GetStartSpeedCalculate
' reads AccelerationRate or AccelerationIncrease, and the check functions compare the stored rates
' and increases with the clamp limits, so their answers depend on the matching calculation having
' run in the same speed mode. Option Strict Off lets each Double result narrow to Integer
' implicitly when it is stored or returned.
Option Strict Off
Option Explicit On

Public Class CalculateSpeedValues
    ''' <summary>
    ''' Selects which value Calculate produces, as a SharedEnum.CalculateSpeed value.
    ''' </summary>
    Private _mCalculateMode As Short
    ''' <summary>
    ''' Selects which inputs the formulas use, as a SharedEnum.SpeedMode value.
    ''' </summary>
    Private _mCalculateSpeedMode As Short
    ''' <summary>
    ''' Subtracted from DriveSpeed in the Trapezoid2, Trapezoid3 and SCurve2 formulas, and returned
    ''' unchanged by GetStartSpeedCalculate for those modes.
    ''' </summary>
    Private _mStartSpeed As Integer
    Private _mDriveSpeed As Integer
    ''' <summary>
    ''' Divided by 1000 in every formula, so 500 enters as 0.5. Because VB's / is floating-point, a
    ''' time of zero gives infinity instead of throwing.
    ''' </summary>
    Private _mAccelerationTime As Integer
    Private _mDecelerationTime As Integer
    ''' <summary>
    ''' Written by GetAcceretationIncrease and read by GetStartSpeedCalculate for SCurve1 and by
    ''' CheckMinimumAcccelerationTime.
    ''' </summary>
    Private _mAccelerationIncrease As Integer
    Private _mDecelerationIncrease As Integer
    ''' <summary>
    ''' Written by GetAcceretationRate and read by GetStartSpeedCalculate for Trapezoid1, by
    ''' CheckDecelerationRate and by CheckMinimumAcccelerationTime, so a caller either sets it
    ''' directly or lets an earlier AccelerationRate calculation fill it.
    ''' </summary>
    Private _mAccelerationRate As Integer
    ''' <summary>
    ''' Written by GetDeceretationRate and read by CheckDecelerationRate and
    ''' CheckMinimumDeccelerationTime.
    ''' </summary>
    Private _mDecelerationRate As Integer

    ''' <summary>
    ''' Serves as the lower clamp for every rate and increase and as the value stored by modes that
    ''' have no formula. The Low time searches treat it as their target, and the check functions
    ''' test for equality with it to detect a rate clamped low.
    ''' </summary>
    Private Const mAccelerationMinValue As Integer = 1
    ''' <summary>
    ''' Upper clamp for both rates; SCurve1 and SCurve2 store it as the acceleration rate without
    ''' any formula.
    ''' </summary>
    Private Const mAccelerationRateMaxValue As Integer = 536870911
    ''' <summary>
    ''' Upper clamp for both increases. CheckMinimumAcccelerationTime treats an AccelerationIncrease
    ''' equal to it as clamped and searches for a longer time.
    ''' </summary>
    Private Const mAccelerationIncreaseMaxValue As Integer = 1073741823
    ''' <summary>
    ''' StartSpeed results are kept within 10 through 500000, although the Trapezoid1 path
    ''' applies only the lower bound.
    ''' </summary>
    Private Const mStartSpeedMinValue As Integer = 10
    Private Const mStartSpeedMaxValue As Integer = 500000

    ''' <summary>
    ''' A value that matches no case in Calculate makes it return 0 without touching any property.
    ''' </summary>
    Public Property CalculateMode() As Short
        Get
            Return _mCalculateMode
        End Get
        Set(ByVal value As Short)
            _mCalculateMode = value
        End Set
    End Property

    ''' <summary>
    ''' When this matches no case, each Get function stores and returns 0, while the check functions
    ''' fall back to their starting value.
    ''' </summary>
    Public Property CalculateSpeedMode() As Short
        Get
            Return _mCalculateSpeedMode
        End Get
        Set(ByVal value As Short)
            _mCalculateSpeedMode = value
        End Set
    End Property

    Public Property StartSpeed() As Integer
        Get
            Return _mStartSpeed
        End Get
        Set(ByVal value As Integer)
            _mStartSpeed = value
        End Set
    End Property

    Public Property DriveSpeed() As Integer
        Get
            Return (_mDriveSpeed)
        End Get
        Set(ByVal value As Integer)
            _mDriveSpeed = value
        End Set
    End Property

    Public Property AccelerationTime() As Integer
        Get
            Return (_mAccelerationTime)
        End Get
        Set(ByVal value As Integer)
            _mAccelerationTime = value
        End Set
    End Property

    Public Property DecelerationTime() As Integer
        Get
            Return (_mDecelerationTime)
        End Get
        Set(ByVal value As Integer)
            _mDecelerationTime = value
        End Set
    End Property

    Public Property AccelerationIncrease() As Integer
        Get
            Return _mAccelerationIncrease
        End Get
        Set(ByVal value As Integer)
            _mAccelerationIncrease = value
        End Set
    End Property

    Public Property DecelerationIncrease() As Integer
        Get
            Return _mDecelerationIncrease
        End Get
        Set(ByVal value As Integer)
            _mDecelerationIncrease = value
        End Set
    End Property

    Public Property AccelerationRate() As Integer
        Get
            Return _mAccelerationRate
        End Get
        Set(ByVal value As Integer)
            _mAccelerationRate = value
        End Set
    End Property

    Public Property DecelerationRate() As Integer
        Get
            Return _mDecelerationRate
        End Get
        Set(ByVal value As Integer)
            _mDecelerationRate = value
        End Set
    End Property

    ''' <summary>
    ''' Calculate
    ''' </summary>
    Public Function Calculate() As Integer
        Try
            ' Calculate gets no assignment when no case matches, so it returns the Integer default
            ' 0.
            Select Case CalculateMode
                Case SharedEnum.CalculateSpeed.AccelerationRate
                    Calculate = GetAcceretationRate()
                Case SharedEnum.CalculateSpeed.DecelerationRate
                    Calculate = GetDeceretationRate()
                Case SharedEnum.CalculateSpeed.AccelerationIncrease
                    Calculate = GetAcceretationIncrease()
                Case SharedEnum.CalculateSpeed.DecelerationIncrease
                    Calculate = GetDeceretationIncrease()
                Case SharedEnum.CalculateSpeed.StartSpeed
                    Calculate = GetStartSpeedCalculate()
                Case SharedEnum.CalculateSpeed.CheckDecelerationRate
                    Calculate = CheckDecelerationRate()
                Case SharedEnum.CalculateSpeed.CheckAccelerationTime
                    Calculate = CheckMinimumAcccelerationTime()
                Case SharedEnum.CalculateSpeed.CheckDecelerationTime
                    Calculate = CheckMinimumDeccelerationTime()
            End Select
        Catch ex As Exception
            ' Logs the message with the class and method name, then Throw without an argument
            ' rethrows the same exception with its stack trace intact; every function in the class
            ' handles errors this way.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Get acceretation rate
    ''' </summary>
    ''' <returns>Value</returns>
    Private Function GetAcceretationRate() As Integer
        GetAcceretationRate = 0
        Try
            ' Kept as Double so the division and the clamps run in floating point; narrowing to
            ' Integer happens only when the value is stored and returned.
            Dim Values As Double
            Select Case CalculateSpeedMode
                Case SharedEnum.SpeedMode.Constant
                    Values = mAccelerationMinValue
                Case SharedEnum.SpeedMode.Trapezoid1
                    ' Example: DriveSpeed 10000 and AccelerationTime 500 give 10000 / 0.5 = 20000,
                    ' which lies inside the clamp range.
                    Values = (DriveSpeed / (AccelerationTime / 1000))
                    ' Select Case True runs the first case whose condition holds, and values in
                    ' between pass through unchanged. A zero time gives infinity, which clamps to
                    ' the maximum; zero speed with zero time gives NaN, which matches neither
                    ' case.
                    Select Case True
                        Case Values <= mAccelerationMinValue
                            Values = mAccelerationMinValue
                        Case Values >= mAccelerationRateMaxValue
                            Values = mAccelerationRateMaxValue
                    End Select
                Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3
                    ' CDbl before the subtraction keeps the difference in Double, so extreme
                    ' speeds cannot overflow Integer. Example: DriveSpeed 10000, StartSpeed 1000
                    ' and AccelerationTime 500 give 9000 / 0.5 = 18000. A DriveSpeed below
                    ' StartSpeed gives a negative rate, which clamps to 1.
                    Values = (CDbl(DriveSpeed) - StartSpeed) / (AccelerationTime / 1000)
                    Select Case True
                        Case Values <= mAccelerationMinValue
                            Values = mAccelerationMinValue
                        Case Values >= mAccelerationRateMaxValue
                            Values = mAccelerationRateMaxValue
                    End Select
                Case SharedEnum.SpeedMode.SCurve1, SharedEnum.SpeedMode.SCurve2
                    Values = mAccelerationRateMaxValue
            End Select
            ' Stored so GetStartSpeedCalculate and the check functions can read it later. The
            ' implicit narrowing rounds half to even, so a quotient of 1000 / 0.3 = 3333.33
            ' becomes 3333.
            AccelerationRate = Values
            GetAcceretationRate = Values
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Get deceretation rate
    ''' </summary>
    ''' <returns>Value</returns>
    Private Function GetDeceretationRate() As Integer
        GetDeceretationRate = 0
        Try
            Dim Values As Double
            Select Case CalculateSpeedMode
                ' Only Trapezoid3 derives a separate deceleration rate; every other listed mode
                ' stores the minimum 1.
                Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.SCurve1, SharedEnum.SpeedMode.SCurve2
                    Values = mAccelerationMinValue
                Case SharedEnum.SpeedMode.Trapezoid3
                    ' Same formula as the Trapezoid2 acceleration rate, but using
                    ' DecelerationTime: DriveSpeed 10000, StartSpeed 1000 and DecelerationTime 300
                    ' give 9000 / 0.3 = 30000.
                    Values = (CDbl(DriveSpeed) - StartSpeed) / (DecelerationTime / 1000)
                    Select Case True
                        Case Values <= mAccelerationMinValue
                            Values = mAccelerationMinValue
                        Case Values >= mAccelerationRateMaxValue
                            Values = mAccelerationRateMaxValue
                    End Select
            End Select
            ' Stored so CheckDecelerationRate and CheckMinimumDeccelerationTime see the clamped
            ' value.
            DecelerationRate = Values
            GetDeceretationRate = Values
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Get Acceretation Increase
    ''' </summary>
    ''' <returns>Value</returns>
    Private Function GetAcceretationIncrease() As Integer
        GetAcceretationIncrease = 0
        Try
            Dim Values As Double
            Select Case CalculateSpeedMode
                ' Constant and the trapezoid modes compute no increase, so they store the minimum
                ' 1.
                Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.Trapezoid2, _
                    SharedEnum.SpeedMode.Trapezoid3
                    Values = mAccelerationMinValue
                Case SharedEnum.SpeedMode.SCurve1
                    ' The exponent binds tighter than division, so this is 4 times DriveSpeed over
                    ' the squared time: DriveSpeed 10000 and AccelerationTime 500 give 40000 /
                    ' 0.25 = 160000. Rounding comes before the clamp, so a quotient of 0.5 becomes
                    ' 1 rather than 0.
                    Values = Math.Round((4.0 * DriveSpeed) / (AccelerationTime / 1000) ^ 2, MidpointRounding.AwayFromZero)
                    Select Case True
                        Case Values <= mAccelerationMinValue
                            Values = mAccelerationMinValue
                        Case Values >= mAccelerationIncreaseMaxValue
                            Values = mAccelerationIncreaseMaxValue
                    End Select
                Case SharedEnum.SpeedMode.SCurve2
                    ' SCurve2 uses the span from StartSpeed instead: DriveSpeed 10000, StartSpeed
                    ' 1000 and AccelerationTime 500 give 36000 / 0.25 = 144000.
                    Values = Math.Round((4.0 * (CDbl(DriveSpeed) - StartSpeed)) / (AccelerationTime / 1000) ^ 2, MidpointRounding.AwayFromZero)
                    Select Case True
                        Case Values <= mAccelerationMinValue
                            Values = mAccelerationMinValue
                        Case Values >= mAccelerationIncreaseMaxValue
                            Values = mAccelerationIncreaseMaxValue
                    End Select
            End Select
            ' Stored for GetStartSpeedCalculate in SCurve1 and for CheckMinimumAcccelerationTime,
            ' which compares it with the maximum.
            AccelerationIncrease = Values
            GetAcceretationIncrease = Values
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Get Deceretation Increase
    ''' </summary>
    ''' <returns>Value</returns>
    Private Function GetDeceretationIncrease() As Integer
        GetDeceretationIncrease = 0
        Try
            Dim Values As Double
            Select Case CalculateSpeedMode
                ' Mirrors GetAcceretationIncrease with DecelerationTime; only the S-curve modes
                ' compute a value.
                Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3
                    Values = mAccelerationMinValue
                Case SharedEnum.SpeedMode.SCurve1
                    ' Example: DriveSpeed 10000 and DecelerationTime 400 give 40000 / 0.16 =
                    ' 250000.
                    Values = Math.Round((4.0 * DriveSpeed) / (DecelerationTime / 1000) ^ 2, MidpointRounding.AwayFromZero)
                    Select Case True
                        Case Values <= mAccelerationMinValue
                            Values = mAccelerationMinValue
                        Case Values >= mAccelerationIncreaseMaxValue
                            Values = mAccelerationIncreaseMaxValue
                    End Select
                Case SharedEnum.SpeedMode.SCurve2
                    Values = Math.Round((4.0 * (CDbl(DriveSpeed) - StartSpeed)) / (DecelerationTime / 1000) ^ 2, MidpointRounding.AwayFromZero)
                    Select Case True
                        Case Values <= mAccelerationMinValue
                            Values = mAccelerationMinValue
                        Case Values >= mAccelerationIncreaseMaxValue
                            Values = mAccelerationIncreaseMaxValue
                    End Select
            End Select
            DecelerationIncrease = Values
            GetDeceretationIncrease = Values
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Get Start speed calculate
    ''' </summary>
    ''' <returns>volues</returns>
    Private Function GetStartSpeedCalculate() As Integer
        ' Unlike the other Get functions, this one stores nothing: the result is only returned,
        ' and StartSpeed keeps the value the caller set.
        Try
            Dim Values As Double
            Select Case CalculateSpeedMode
                Case SharedEnum.SpeedMode.Constant
                    ' For Constant, DriveSpeed itself is returned as the start speed.
                    Values = DriveSpeed
                Case SharedEnum.SpeedMode.Trapezoid1
                    ' Derived from the stored AccelerationRate, so that property must already hold
                    ' a value. A rate of 20000 gives the square root 141.42, rounded to 141; a
                    ' rate of 50 gives 7, which is raised to 10.
                    Values = Math.Round(Math.Sqrt(AccelerationRate), MidpointRounding.AwayFromZero)
                    Select Case True
                        Case Values <= mStartSpeedMinValue
                            Values = mStartSpeedMinValue
                        Case Else

                    End Select
                ' These modes take the start speed as an input, so it is returned unchanged.
                Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.SCurve2, SharedEnum.SpeedMode.Trapezoid3
                    Values = StartSpeed
                Case SharedEnum.SpeedMode.SCurve1
                    ' Derived from the stored AccelerationIncrease: 160000 gives 400 / 10 = 40,
                    ' while an increase of 2500 gives 5, which is raised to 10.
                    Values = Math.Round(Math.Sqrt(AccelerationIncrease) / 10, MidpointRounding.AwayFromZero)
                    Select Case True
                        Case Values <= mStartSpeedMinValue
                            Values = mStartSpeedMinValue
                        Case Values >= mStartSpeedMaxValue
                            Values = mStartSpeedMaxValue
                        Case Else

                    End Select
            End Select
            ' A mode that matches no case leaves Values at 0, so 0 is returned.
            Return Values
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Check deceleration pulse
    ''' </summary>
    Private Function CheckDecelerationRate() As Integer
        ' Starts at 1, so a mode outside the listed cases reports 1, while the listed modes other
        ' than Trapezoid3 report 0.
        Dim Values As Integer = 1
        Try
            Select Case CalculateSpeedMode
                Case SharedEnum.SpeedMode.Trapezoid3
                    ' Yields 1 when the stored deceleration rate does not exceed AccelerationRate
                    ' scaled by DriveSpeed / 8000000 and rounded. AccelerationRate 20000 and
                    ' DriveSpeed 400000 give 20000 × 0.05 = 1000, so a DecelerationRate of 800
                    ' yields 1 and 1200 yields 0. The / division keeps small speeds from
                    ' truncating to 0.
                    If DecelerationRate <= Math.Round(AccelerationRate * (DriveSpeed / 8000000), MidpointRounding.AwayFromZero) Then
                        Values = 1
                    Else
                        Values = 0
                    End If
                Case SharedEnum.SpeedMode.Constant, SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.SCurve1, SharedEnum.SpeedMode.SCurve2
                    Values = 0
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return Values
    End Function

    ''' <summary>
    ''' Check minimum acceleration time
    ''' </summary>
    Private Function CheckMinimumAcccelerationTime() As Integer
        ' Returned unchanged when the rate is not at its clamp or the mode is Constant or
        ' unmatched.
        Dim ValueReturn As Integer = AccelerationTime
        Try
            Select Case CalculateSpeedMode
                Case SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3
                    ' GetAcceretationRate stores 1 when its quotient came out at or below the
                    ' minimum, so the Low search then looks for a shorter time that reaches a rate
                    ' of at least 1.
                    If AccelerationRate = mAccelerationMinValue Then
                        ValueReturn = CheckMinimumAcccelerationTimeLow()
                    End If
                Case SharedEnum.SpeedMode.SCurve1, SharedEnum.SpeedMode.SCurve2
                    If AccelerationRate = mAccelerationMinValue Then
                        ValueReturn = CheckMinimumAcccelerationTimeLow()
                    End If
                    ' Checked after the low case, so when both conditions hold, the High result
                    ' replaces the Low one.
                    If AccelerationIncrease = mAccelerationIncreaseMaxValue Then
                        ValueReturn = CheckMinimumAcccelerationTimeHigh()
                    End If
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return ValueReturn
    End Function

    ''' <summary>
    ''' Check minimum acceleration time High
    ''' </summary>
    Private Function CheckMinimumAcccelerationTimeHigh() As Integer
        ' Returned unchanged when no added time up to 10000 brings the increase within the
        ' maximum.
        Dim ValueReturn As Integer = AccelerationTime
        Try
            Dim Values As Double
            Select Case CalculateSpeedMode
                Case SharedEnum.SpeedMode.SCurve1
                    ' Lengthens the time one unit per step until the rounded increase fits under
                    ' the maximum. Example: DriveSpeed 1000000 and AccelerationTime 50 give
                    ' 1074979844 at a time of 61, still above the maximum, and 1040582726 at 62,
                    ' so 62 is returned.
                    For i As Integer = 0 To 10000 Step 1
                        ' i / 1000 is added in Double, on the same scale as AccelerationTime /
                        ' 1000. A total time of zero gives infinity, which fails the test, so the
                        ' loop continues.
                        Values = Math.Round((4.0 * DriveSpeed) / ((AccelerationTime / 1000) + (i / 1000)) ^ 2, MidpointRounding.AwayFromZero)
                        If Values <= mAccelerationIncreaseMaxValue Then
                            ValueReturn = i + AccelerationTime
                            Exit For
                        End If
                    Next
                Case SharedEnum.SpeedMode.SCurve2
                    For i As Integer = 0 To 10000 Step 1
                        ' Same upward search, using the span from StartSpeed.
                        Values = Math.Round((4.0 * (CDbl(DriveSpeed) - StartSpeed)) / ((AccelerationTime / 1000) + (i / 1000)) ^ 2, MidpointRounding.AwayFromZero)
                        If Values <= mAccelerationIncreaseMaxValue Then
                            ValueReturn = i + AccelerationTime
                            Exit For
                        End If
                    Next
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return ValueReturn
    End Function


    ''' <summary>
    ''' Check minimum acceleration time Low
    ''' </summary>
    Private Function CheckMinimumAcccelerationTimeLow() As Integer
        ' Returned unchanged when no shorter time within 10000 steps reaches a value of at least
        ' 1.
        Dim ValueReturn As Integer = AccelerationTime
        Try
            Dim Values As Double
            Select Case CalculateSpeedMode
                Case SharedEnum.SpeedMode.Trapezoid1
                    ' Shortens the time one unit per step until the rate reaches the minimum. With
                    ' a positive numerator the value grows as the time shrinks, and a time of 0
                    ' gives positive infinity, which ends the search when AccelerationTime is at
                    ' most 10000.
                    For i As Integer = 0 To 10000 Step 1
                        Values = DriveSpeed / ((AccelerationTime - i) / 1000)
                        If Values >= mAccelerationMinValue Then
                            ValueReturn = AccelerationTime - i
                            Exit For
                        End If
                    Next
                Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.Trapezoid3
                    For i As Integer = 0 To 10000 Step 1
                        ' Example: DriveSpeed 1000, StartSpeed 999 and AccelerationTime 2000 give
                        ' 1 / 2 = 0.5. The rate first reaches 1 at a time of 1000, so 1000 is
                        ' returned.
                        Values = (CDbl(DriveSpeed) - StartSpeed) / ((AccelerationTime - i) / 1000)
                        If Values >= mAccelerationMinValue Then
                            ValueReturn = AccelerationTime - i
                            Exit For
                        End If
                    Next
                Case SharedEnum.SpeedMode.SCurve1
                    For i As Integer = 0 To 10000 Step 1
                        ' Because rounding is away from zero, a quotient of 0.5 already counts as
                        ' 1. DriveSpeed 1 and AccelerationTime 3000 give 4 / 9, about 0.44, which
                        ' rounds to 0. At 2829 the quotient is about 0.4998 and at 2828 about
                        ' 0.5002, so 2828 is returned.
                        Values = Math.Round((4.0 * DriveSpeed) / ((AccelerationTime - i) / 1000) ^ 2, MidpointRounding.AwayFromZero)
                        If Values >= mAccelerationMinValue Then
                            ValueReturn = AccelerationTime - i
                            Exit For
                        End If
                    Next
                Case SharedEnum.SpeedMode.SCurve2
                    For i As Integer = 0 To 10000 Step 1
                        ' Same downward search, with the span from StartSpeed in place of
                        ' DriveSpeed.
                        Values = Math.Round((4.0 * (CDbl(DriveSpeed) - StartSpeed)) / ((AccelerationTime - i) / 1000) ^ 2, MidpointRounding.AwayFromZero)
                        If Values >= mAccelerationMinValue Then
                            ValueReturn = AccelerationTime - i
                            Exit For
                        End If
                    Next
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return ValueReturn
    End Function

    ''' <summary>
    ''' Check minimum Deceleration time
    ''' </summary>
    Private Function CheckMinimumDeccelerationTime() As Integer
        ' Returns DecelerationTime unchanged in every case except Trapezoid3 with a stored
        ' DecelerationRate of exactly 1.
        Dim ValueReturn As Integer = DecelerationTime
        Try
            Select Case CalculateSpeedMode
                Case SharedEnum.SpeedMode.Trapezoid3
                    If DecelerationRate = mAccelerationMinValue Then
                        ValueReturn = CheckMinimumDeccelerationTimeLow()
                    End If
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return ValueReturn
    End Function

    ''' <summary>
    ''' Check minimum Deceleration time Low
    ''' </summary>
    Private Function CheckMinimumDeccelerationTimeLow() As Integer
        Dim ValueReturn As Integer = DecelerationTime
        Try
            Dim Values As Double
            Select CalculateSpeedMode
                Case SharedEnum.SpeedMode.Trapezoid3
                    ' Same downward search as the trapezoid acceleration case, applied to
                    ' DecelerationTime: DriveSpeed 1000, StartSpeed 999 and DecelerationTime 1500
                    ' give about 0.67, and the search stops at 1000, where the rate reaches 1.
                    For i As Integer = 0 To 10000 Step 1
                        Values = (CDbl(DriveSpeed) - StartSpeed) / ((DecelerationTime - i) / 1000)
                        If Values >= mAccelerationMinValue Then
                            ValueReturn = DecelerationTime - i
                            Exit For
                        End If
                    Next
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return ValueReturn
    End Function

    ''' <summary>
    ''' RoundOff
    ''' </summary>
    Private Function RoundOff(ByVal Values As Double) As Double
        Try
            ' Rounds half away from zero. Int floors, so 2.5 becomes Int(3.0) = 3 and 2.4 becomes
            ' Int(2.9) = 2. Negatives are mirrored so -2.5 becomes -(Int(3.0)) = -3; applying Int
            ' directly would give Int(-2.0) = -2.
            If Values = 0 Then
                RoundOff = 0
            ElseIf Values > 0 Then
                RoundOff = Int(Values + 0.5)
            Else
                RoundOff = -(Int(-Values + 0.5))
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function
End Class
