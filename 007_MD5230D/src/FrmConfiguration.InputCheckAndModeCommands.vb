' Validates configuration field entries and builds the lists of controller configuration command
' strings for the X axis and, in two-axis mode, the Y axis. InputCheck strips commas from an
' entry, picks a numeric range by item code, shows a message box for any nonzero status and
' returns that status. MakeCommand resets the shared counter mCommandCount and the global command
' array, then calls the builders in a fixed order, opening and closing each axis list with a PAR
' SET command. MakeCommandSetX, MakeCommandSetY and MakeCommandModeX append to the array by
' growing it to index mCommandCount and then incrementing the counter. Because of this, they must
' run after MakeCommand has reset both the counter and the array.
Option Explicit On

Imports System.Runtime.InteropServices

Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 when Value is acceptable for the item code, otherwise a SharedEnum.InputStatus
    ''' code. Axis matters only for PRM3, PRM4 and PRM5, where it selects which axis's pulse-scale
    ''' text boxes supply the conversion.
    ''' </summary>
    Private Function InputCheck(ByVal Item As String, ByVal Value As String, Optional ByVal Axis As String = "X") As Integer
        ' ret stays 0 unless a check fails, and 0 is what marks the entry as valid.
        Dim ret As Integer = 0
        Dim checkItem As New CheckItem
        ' comPort is used here only for its position conversion functions and is disposed in
        ' Finally.
        Dim comPort As New ComPort
        Try
            Dim wLen As Integer = 0

            ' Removing commas lets an entry such as "12,345" parse as 12345, because
            ' Integer.TryParse with default styles rejects thousands separators.
            If Value <> "" Then
                Value = Value.Replace(",", "")
            End If

            Select Case Item
                ' Speed items. Both bounds are inclusive, and the Parse calls inside cannot throw
                ' because TryParse has already succeeded on the same text.
                Case "DS11", "DS21", "DS31", "DS41",
                     "DS12", "DS22", "DS32", "DS42"
                    If Integer.TryParse(Value, wLen) = False Then
                        ret = SharedEnum.InputStatus.ConfigSpeedNumericError
                    Else
                        If Integer.Parse(Value) < CmdConfDsdSpeedMinValue Or Integer.Parse(Value) > CmdConfDsdSpeedMaxValue Then
                            ret = SharedEnum.InputStatus.ConfigSpeeRangeError
                        End If
                    End If
                ' Time items use the DSD time bounds but report failures with the same status
                ' codes as the speed items.
                Case "DS13", "DS23", "DS33", "DS43",
                     "DS14", "DS24", "DS34", "DS44"

                    If Integer.TryParse(Value, wLen) = False Then
                        ret = SharedEnum.InputStatus.ConfigSpeedNumericError
                    Else
                        If Integer.Parse(Value) < CmdConfDsdTimeMinValue Or Integer.Parse(Value) > CmdConfDsdTimeMaxValue Then
                            ret = SharedEnum.InputStatus.ConfigSpeeRangeError
                        End If
                    End If
                Case "PRM0", "PRM1", "PRM2",
                     "PRM6", "PRM9", "PRMA", "PRMB"
                    If Integer.TryParse(Value, wLen) = False Then
                        ret = SharedEnum.InputStatus.NumericError
                    Else
                        If Integer.Parse(Value) < CmdConfPrmMinValue Or Integer.Parse(Value) > CmdConfPrmMaxValue Then
                            ret = SharedEnum.InputStatus.RangeError
                        End If
                    End If
                ' These two items are parsed as Long so that values beyond the Integer range can
                ' still be compared with the pulse-scale bounds.
                Case "PRM7", "PRM8"
                    Dim wLenLong As Long = 0
                    If Long.TryParse(Value, wLenLong) = False Then
                        ret = SharedEnum.InputStatus.NumericError
                    Else
                        If Long.Parse(Value) < CmdConfPrmPulseScaleMinValue Or Long.Parse(Value) > CmdConfPrmPulseScaleMaxValue Then
                            ret = SharedEnum.InputStatus.RangeError
                        End If
                    End If
                ' The software limit bounds are converted from pulse units to display units using
                ' the axis's pulse-scale numerator and denominator, read from the text boxes with
                ' commas removed. If either text box does not parse, Long.Parse throws and the
                ' Catch reports NumericError. On the Y path, CInt also throws on values outside
                ' the Integer range, which leads to the same NumericError.
                Case "PRM4", "PRM5"
                    Dim min As Double = 0
                    Dim max As Double = 0
                    If Axis = "X" Then
                        min = comPort.GetPositionDispValue2(CmdConfPrmSoftwareLimitMinValue, Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
                        max = comPort.GetPositionDispValue2(CmdConfPrmSoftwareLimitMaxValue, Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
                    Else
                        min = comPort.GetPositionDispValue(CmdConfPrmSoftwareLimitMinValue, CInt(Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", ""))), CInt(Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", ""))))
                        max = comPort.GetPositionDispValue(CmdConfPrmSoftwareLimitMaxValue, CInt(Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", ""))), CInt(Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", ""))))
                    End If
                    ' CheckItem first checks that the value is present and numeric. The position
                    ' range check runs only when that first check returns 0.
                    checkItem.Value = Value
                    ret = checkItem.CheckInputItemMandatoryNumeric("")
                    If ret = 0 Then
                        ret = checkItem.CheckInputItemPosition(1, min, max)
                    End If

                ' Follows the same pattern as PRM4/PRM5 but uses the home-search offset bounds,
                ' and both axes use GetPositionDispValue2 with Long arguments.
                Case "PRM3"
                    Dim min As Double = 0
                    Dim max As Double = 0
                    If Axis = "X" Then
                        min = comPort.GetPositionDispValue2(CmdConfPrmHomeSearchOffsetMinValue, Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
                        max = comPort.GetPositionDispValue2(CmdConfPrmHomeSearchOffsetMaxValue, Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
                    Else
                        min = comPort.GetPositionDispValue2(CmdConfPrmHomeSearchOffsetMinValue, Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
                        max = comPort.GetPositionDispValue2(CmdConfPrmHomeSearchOffsetMaxValue, Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
                    End If
                    checkItem.Value = Value
                    ret = checkItem.CheckInputItemMandatoryNumeric("")
                    If ret = 0 Then
                        ret = checkItem.CheckInputItemPosition(1, min, max)
                    End If

                Case "PRMC"
                    If Integer.TryParse(Value, wLen) = False Then
                        ret = SharedEnum.InputStatus.NumericError
                    Else
                        ' These bounds are fixed literals, inclusive: 1 and 500000 pass, while 0
                        ' or 500001 return RangeError.
                        If Integer.Parse(Value) < 1 Or Integer.Parse(Value) > 500000 Then
                            ret = SharedEnum.InputStatus.RangeError
                        End If
                    End If
                ' The split-pulse items come in groups of four, one per digit position, and each
                ' group checks its own min/max pair.
                Case "SP10", "SP20", "SP30", "SP40"
                    If Integer.TryParse(Value, wLen) = False Then
                        ret = SharedEnum.InputStatus.NumericError
                    Else
                        If Integer.Parse(Value) < CmdConfSpdSplitLengthMin Or Integer.Parse(Value) > CmdConfSpdSplitLengthMax Then
                            ret = SharedEnum.InputStatus.RangeError
                        End If
                    End If
                Case "SP11", "SP21", "SP31", "SP41"
                    If Integer.TryParse(Value, wLen) = False Then
                        ret = SharedEnum.InputStatus.NumericError
                    Else
                        If Integer.Parse(Value) < CmdConfSpdPulseWidthMin Or Integer.Parse(Value) > CmdConfSpdPulseWidthMax Then
                            ret = SharedEnum.InputStatus.RangeError
                        End If
                    End If
                Case "SP12", "SP22", "SP32", "SP42"
                    If Integer.TryParse(Value, wLen) = False Then
                        ret = SharedEnum.InputStatus.NumericError
                    Else
                        If Integer.Parse(Value) < CmdConfSpdPulseCountMin Or Integer.Parse(Value) > CmdConfSpdPulseCountMax Then
                            ret = SharedEnum.InputStatus.RangeError
                        End If
                    End If
                ' Any unrecognised item code yields ParameterError, which is also shown to the
                ' user through the message box below.
                Case Else
                    ret = SharedEnum.InputStatus.ParameterError
            End Select
        Catch ex As Exception
            ' A value that could not be checked is reported as not a number.
            If ret = 0 Then
                ret = SharedEnum.InputStatus.NumericError
            End If
        Finally
            ' The message box is shown for every nonzero status, including ones set in the Catch
            ' block, so the user sees the error before the status is returned.
            If ret <> 0 Then
                mMessage.ShowMessageBox(ret, "", "")
            End If
            ' Finally runs on every path, so both helper objects are disposed even after an
            ' exception.
            comPort.Dispose()
            checkItem.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Builds the X command list and, in two-axis mode, the Y list. Each command string comes from
    ''' CreateCommand and is stored in the global arrays in the order the builders run.
    ''' </summary>
    Private Sub MakeCommand()
        Try
            mCommandCount = 0
            ' Reallocating to index 0 leaves one empty slot, which MakeCommandSetX fills first.
            ' For example, after the opener mCommandCount is 1 and the array has 1 element.
            ReDim Globals.gConfigurationCommands(mCommandCount)
            MakeCommandSetX("")
            MakeCommandModeX()
            MakeCommandSpeedX()
            MakeCommandParameterX()
            MakeCommandHomeSearchModeX()
            MakeCommandSplitPulseX()
            ' The closing PAR SET carries "COMP" in Values, which distinguishes it from the
            ' opener.
            MakeCommandSetX("COMP")

            ' The Y list is rebuilt only in TwoAxes mode. In any other mode gConfigurationCommandsY
            ' is left as it was.
            If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then
                ' The counter is shared by both axes, so resetting it here starts the Y list at
                ' index 0 and discards the X count.
                mCommandCount = 0

                ReDim Globals.gConfigurationCommandsY(mCommandCount)
                MakeCommandSetY("")
                MakeCommandModeY()
                MakeCommandSpeedY()
                MakeCommandParameterY()
                MakeCommandHomeSearchModeY()
                MakeCommandSplitPulseY()
                MakeCommandSetY("COMP")
            End If

        Catch ex As Exception
            ' Exceptions are only written to the console. A builder that fails partway leaves the
            ' arrays holding the commands appended so far.
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the exact string "COMP" sets Values. Any other Mode, including "", leaves Values unset
    ''' and produces the plain opener.
    ''' </summary>
    Private Sub MakeCommandSetX(ByVal Mode As String)
        Dim values As SharedEnum.CommandValues
        Dim createCmd As ICreateCommandConfiguration
        values = New SharedEnum.CommandValues
        createCmd = New CreateCommand
        values.Command = "PAR SET"
        values.Axis1 = "X"
        If Mode = "COMP" Then
            values.Values = Mode
        End If
        ' ReDim Preserve grows the array to mCommandCount + 1 elements while keeping the commands
        ' already stored.
        ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
        Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
        mCommandCount = mCommandCount + 1

    End Sub

    ''' <summary>
    ''' Mirrors MakeCommandSetX but writes to gConfigurationCommandsY with axis "Y".
    ''' </summary>
    Private Sub MakeCommandSetY(ByVal Mode As String)
        Dim values As SharedEnum.CommandValues
        Dim createCmd As ICreateCommandConfiguration
        values = New SharedEnum.CommandValues
        createCmd = New CreateCommand
        values.Command = "PAR SET"
        values.Axis1 = "Y"
        If Mode = "COMP" Then
            values.Values = Mode
        End If
        ReDim Preserve Globals.gConfigurationCommandsY(mCommandCount)
        Globals.gConfigurationCommandsY(mCommandCount) = createCmd.CreateCommandConfiguration(values)
        mCommandCount = mCommandCount + 1

    End Sub

    ''' <summary>
    ''' Emits one MOD SET command per combo box. NoParam1 carries the sub-index and Values carries
    ''' the selected item's Id. The single values object is reused, so each call builds its string
    ''' from the fields as they stand at that moment. The emitted order is 0 through 8, then B, C, 9
    ''' and A.
    ''' </summary>
    Private Sub MakeCommandModeX()
        Dim createCmd As ICreateCommandConfiguration
        Dim CmbItem As MyComboBoxItem
        Dim values As SharedEnum.CommandValues
        Dim result As String = ""
        values = New SharedEnum.CommandValues
        createCmd = New CreateCommand

        Try
            values.Mode = "SET"
            values.Command = "MOD"
            values.Axis1 = "X"

            ' If no item is selected, SelectedItem is Nothing and reading CmbItem.Id throws. That
            ' exception is logged and rethrown below, and MakeCommand then catches it.
            CmbItem = CmbModRunCurrentX.SelectedItem
            values.NoParam1 = "0"
            values.Values = CmbItem.Id
            ' Same append step as in MakeCommandSetX: grow to the current index, store the
            ' command, then advance the counter.
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModRestCurrentX.SelectedItem
            values.NoParam1 = "1"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModStepResolutionX.SelectedItem
            values.NoParam1 = "2"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModAutoCurrentReductionX.SelectedItem
            values.NoParam1 = "3"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModHardwareLimitStopModeX.SelectedItem
            values.NoParam1 = "4"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModHardwareLimitActiveLevelX.SelectedItem
            values.NoParam1 = "5"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModSoftwareLimitEnableX.SelectedItem
            values.NoParam1 = "6"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModSoftwareLimitStopModeX.SelectedItem
            values.NoParam1 = "7"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModEndPulseX.SelectedItem
            values.NoParam1 = "8"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModStepOutDetectionX.SelectedItem
            ' Sub-indices B and C are emitted before 9 and A, so the command order in the array
            ' differs from the alphanumeric order of the sub-indices.
            values.NoParam1 = "B"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModStepOutDetectingTimingX.SelectedItem
            values.NoParam1 = "C"
            values.Values = CmbItem.Id
            result = createCmd.CreateCommandConfiguration(values)
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModPowerOnHomeSearchStartX.SelectedItem
            values.NoParam1 = "9"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

            CmbItem = CmbModPowerOnProgramStartX.SelectedItem
            values.NoParam1 = "A"
            values.Values = CmbItem.Id
            ReDim Preserve Globals.gConfigurationCommands(mCommandCount)
            Globals.gConfigurationCommands(mCommandCount) = createCmd.CreateCommandConfiguration(values)
            mCommandCount = mCommandCount + 1

        Catch ex As Exception
            ' The log line includes the form type and method name so the failing builder can be
            ' identified from the console output.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' Throw with no argument rethrows the same exception with its original stack, so
            ' MakeCommand's handler stops building the remaining commands.
            Throw
        End Try
    End Sub
End Class
