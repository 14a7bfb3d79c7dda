' Turns the configuration form's inputs into motion-controller command entries. MakeCommandSpeedY
' goes through four Y-axis speed sets and hands each set's selected mode, with its current field
' and source control, to the MakeCommandSet… helpers. MakeCommandParameterX and
' MakeCommandParameterY fill one CommandValues with "SET", "PRM" and the axis letter. For each
' parameter number from "0" to "C" they parse a text box and append the result of
' CreateCommandConfiguration to an array that grows by one each time. Both parameter methods write
' at the index held in mCommandCount and advance it, so the caller controls where the entries
' land.
Imports MD5230D.PublicClass

Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For sets 1 to 4 in turn, reads the mode combo box, parses its selected item's Id as Int16
    ''' and passes axis "Y", the set number as a string, the set's current field, that mode id and
    ''' one source member to each of eight helpers. The mode helper gets the combo box itself. Most
    ''' other helpers get a Txt… text box, and some get an m-prefixed member instead. Within a set,
    ''' the mode call comes first and the acceleration-increase call comes last.
    ''' </summary>
    Private Sub MakeCommandSpeedY()
        Try
            Dim item As MyComboBoxItem
            ' SelectedItem is an Object, and the assignment converts it implicitly to
            ' MyComboBoxItem. With no selection, item is Nothing, so item.Id raises an exception
            ' before any helper for this set runs.
            item = CmbDsd1ModeY.SelectedItem
            Me.MakeCommandSetSpeedMode("Y", "1", Dsd1ModeY, Int16.Parse(item.Id), Me.CmbDsd1ModeY)
            ' Int16.Parse(item.Id) is repeated on every line, so a non-numeric or out-of-range Id
            ' fails at the first call of the set, before any of that set's helpers run.
            Me.MakeCommandSetSpeedStartSpeed("Y", "1", Dsd1ModeY, Int16.Parse(item.Id), Dsd1StartSpeedY, Me.mDsd1startSpeedY)
            Me.MakeCommandSetSpeedDriveSpeed("Y", "1", Dsd1ModeY, Int16.Parse(item.Id), Dsd1DriveSpeedY, Me.TxtDsd1DriveSpeedY)
            Me.MakeCommandSetAccelerationTime("Y", "1", Dsd1ModeY, Int16.Parse(item.Id), Dsd1AccelerationTimeY, Me.TxtDsd1AccelerationTimeY)
            Me.MakeCommandSetDecelerationTime("Y", "1", Dsd1ModeY, Int16.Parse(item.Id), Dsd1DecelerationTimeY, Me.TxtDsd1DecelerationTimeY)
            Me.MakeCommandSetAccelerationRate("Y", "1", Dsd1ModeY, Int16.Parse(item.Id), Dsd1AccelerationRateY, Me.mDsd1AccelerationRateY)
            Me.MakeCommandSetDecelerationRate("Y", "1", Dsd1ModeY, Int16.Parse(item.Id), Dsd1DecelerationRateY, Me.mDsd1DecelerationRateY)
            Me.MakeCommandSetAccelerationIncrease("Y", "1", Dsd1ModeY, Int16.Parse(item.Id), Dsd1AccelerationIncreaseY, Me.mDsd1AccelerationIncreaseY)

            ' Set 2 repeats the same eight calls with its own combo box, fields and controls. Sets
            ' 1 to 4 are handled strictly in order, so a failure here leaves the calls for set 1
            ' already made.
            item = CmbDsd2ModeY.SelectedItem
            Me.MakeCommandSetSpeedMode("Y", "2", Dsd2ModeY, Int16.Parse(item.Id), Me.CmbDsd2ModeY)
            Me.MakeCommandSetSpeedStartSpeed("Y", "2", Dsd2ModeY, Int16.Parse(item.Id), Dsd2StartSpeedY, Me.mDsd2StartSpeedY)
            Me.MakeCommandSetSpeedDriveSpeed("Y", "2", Dsd2ModeY, Int16.Parse(item.Id), Dsd2DriveSpeedY, Me.TxtDsd2DriveSpeedY)
            Me.MakeCommandSetAccelerationTime("Y", "2", Dsd2ModeY, Int16.Parse(item.Id), Dsd2AccelerationTimeY, Me.TxtDsd2AccelerationTimeY)
            Me.MakeCommandSetDecelerationTime("Y", "2", Dsd2ModeY, Int16.Parse(item.Id), Dsd2DecelerationTimeY, Me.TxtDsd2DecelerationTimeY)
            Me.MakeCommandSetAccelerationRate("Y", "2", Dsd2ModeY, Int16.Parse(item.Id), Dsd2AccelerationRateY, Me.mDsd2AccelerationRateY)
            Me.MakeCommandSetDecelerationRate("Y", "2", Dsd2ModeY, Int16.Parse(item.Id), Dsd2DecelerationRateY, Me.mDsd2DecelerationRateY)
            Me.MakeCommandSetAccelerationIncrease("Y", "2", Dsd2ModeY, Int16.Parse(item.Id), Dsd2AccelerationIncreaseY, Me.mDsd2AccelerationIncreaseY)

            item = CmbDsd3ModeY.SelectedItem
            Me.MakeCommandSetSpeedMode("Y", "3", Dsd3ModeY, Int16.Parse(item.Id), Me.CmbDsd3ModeY)
            Me.MakeCommandSetSpeedStartSpeed("Y", "3", Dsd3ModeY, Int16.Parse(item.Id), Dsd3StartSpeedY, Me.mDsd3StartSpeedY)
            Me.MakeCommandSetSpeedDriveSpeed("Y", "3", Dsd3ModeY, Int16.Parse(item.Id), Dsd3DriveSpeedY, Me.TxtDsd3DriveSpeedY)
            Me.MakeCommandSetAccelerationTime("Y", "3", Dsd3ModeY, Int16.Parse(item.Id), Dsd3AccelerationTimeY, Me.TxtDsd3AccelerationTimeY)
            Me.MakeCommandSetDecelerationTime("Y", "3", Dsd3ModeY, Int16.Parse(item.Id), Dsd3DecelerationTimeY, Me.TxtDsd3DecelerationTimeY)
            Me.MakeCommandSetAccelerationRate("Y", "3", Dsd3ModeY, Int16.Parse(item.Id), Dsd3AccelerationRateY, Me.mDsd3AccelerationRateY)
            Me.MakeCommandSetDecelerationRate("Y", "3", Dsd3ModeY, Int16.Parse(item.Id), Dsd3DecelerationRateY, Me.mDsd3DecelerationRateY)
            Me.MakeCommandSetAccelerationIncrease("Y", "3", Dsd3ModeY, Int16.Parse(item.Id), Dsd3AccelerationIncreaseY, Me.mDsd3AccelerationIncreaseY)

            item = CmbDsd4ModeY.SelectedItem
            Me.MakeCommandSetSpeedMode("Y", "4", Dsd4ModeY, Int16.Parse(item.Id), Me.CmbDsd4ModeY)
            Me.MakeCommandSetSpeedStartSpeed("Y", "4", Dsd4ModeY, Int16.Parse(item.Id), Dsd4StartSpeedY, Me.mDsd4StartSpeedY)
            Me.MakeCommandSetSpeedDriveSpeed("Y", "4", Dsd4ModeY, Int16.Parse(item.Id), Dsd4DriveSpeedY, Me.TxtDsd4DriveSpeedY)
            Me.MakeCommandSetAccelerationTime("Y", "4", Dsd4ModeY, Int16.Parse(item.Id), Dsd4AccelerationTimeY, Me.TxtDsd4AccelerationTimeY)
            Me.MakeCommandSetDecelerationTime("Y", "4", Dsd4ModeY, Int16.Parse(item.Id), Dsd4DecelerationTimeY, Me.TxtDsd4DecelerationTimeY)
            Me.MakeCommandSetAccelerationRate("Y", "4", Dsd4ModeY, Int16.Parse(item.Id), Dsd4AccelerationRateY, Me.mDsd4AccelerationRateY)
            Me.MakeCommandSetDecelerationRate("Y", "4", Dsd4ModeY, Int16.Parse(item.Id), Dsd4DecelerationRateY, Me.mDsd4DecelerationRateY)
            Me.MakeCommandSetAccelerationIncrease("Y", "4", Dsd4ModeY, Int16.Parse(item.Id), Dsd4AccelerationIncreaseY, Me.mDsd4AccelerationIncreaseY)

        Catch ex As Exception
            ' Logs the message with the form's type name and this method's name, then rethrows
            ' with a bare Throw, which keeps the original stack trace for the caller.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds thirteen X-axis parameter entries, numbered "0" to "9" and then "A" to "C", in that
    ''' order. Any parse or conversion failure stops the sequence, but entries already appended stay
    ''' in gConfigurationCommands and mCommandCount stays advanced.
    ''' </summary>
    Private Sub MakeCommandParameterX()
        Dim mStr As String
        Dim COM As ComPort
        Dim co As ICreateCommandConfiguration
        Dim cvalue As SharedEnum.CommandValues
        ' One CommandValues is reused for every entry. Mode, Command and Axis1 are set once, and
        ' only NoParam1 and Values change before each CreateCommandConfiguration call.
        cvalue = New SharedEnum.CommandValues
        co = New CreateCommand
        mStr = ""
        ' The ComPort is needed here only for GetPositionPulseValue, and the Finally block
        ' disposes it on both success and failure.
        COM = New ComPort
        Try
            cvalue.Mode = "SET"
            cvalue.Command = "PRM"
            cvalue.Axis1 = "X"
            Dim buf As Integer = 0
            ' Commas are removed before parsing, so text such as "1,500" becomes "1500" and parses
            ' to 1500. Empty or non-numeric text throws FormatException, and values outside the
            ' Integer range throw OverflowException.
            buf = Integer.Parse(TxtPrmPostTimer1X.Text.Replace(",", ""))
            cvalue.NoParam1 = "0"
            cvalue.Values = buf
            ' ReDim Preserve sets the upper bound to mCommandCount and keeps the existing entries,
            ' so the new slot is always the last one. For example, with a count of 5 the array
            ' becomes 0..5, the entry goes into index 5 and the count becomes 6. Each append
            ' copies the whole array.
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmPostTimer2X.Text.Replace(",", ""))
            cvalue.NoParam1 = "1"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmPostTimer3X.Text.Replace(",", ""))
            cvalue.NoParam1 = "2"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            ' The home-search offset is parsed as a Double, so it may contain decimals.
            ' GetPositionPulseValue converts it using the pulse-scale numerator and denominator,
            ' which are read from the same text boxes that parameters "7" and "8" send.
            buf = COM.GetPositionPulseValue(Double.Parse(TxtPrmHomeSearchOffsetX.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
            cvalue.NoParam1 = "3"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            ' The positive software limit goes through the same pulse conversion with the same
            ' scale boxes, which are parsed again here rather than reused.
            buf = COM.GetPositionPulseValue(Double.Parse(TxtPrmSoftwareLimitPlusX.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
            cvalue.NoParam1 = "4"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            ' The negative software limit uses the same conversion. All three converted values
            ' depend on the scale text boxes, so changing those changes parameters "3" to "5" as
            ' well.
            buf = COM.GetPositionPulseValue(Double.Parse(TxtPrmSoftwareLimitMinusX.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", "")))
            cvalue.NoParam1 = "5"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmEndPulseWidthX.Text.Replace(",", ""))
            cvalue.NoParam1 = "6"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            ' The pulse-scale numerator and denominator are parsed as Long rather than Integer,
            ' matching the Long arguments passed to GetPositionPulseValue above.
            Dim buf2 As Long = 0
            buf2 = Long.Parse(TxtPrmPulseScaleNumerationX.Text.Replace(",", ""))
            cvalue.NoParam1 = "7"
            cvalue.Values = buf2
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf2 = Long.Parse(TxtPrmPulseScaleDenominationX.Text.Replace(",", ""))
            cvalue.NoParam1 = "8"
            cvalue.Values = buf2
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmEncoderScaleNumerationX.Text.Replace(",", ""))
            cvalue.NoParam1 = "9"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmEncoderScaleDenominationX.Text.Replace(",", ""))
            ' After "9" the parameter numbers continue as the single characters "A", "B" and "C",
            ' so NoParam1 always stays one character wide.
            cvalue.NoParam1 = "A"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmStepOutDifferentialX.Text.Replace(",", ""))
            cvalue.NoParam1 = "B"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            ' The home-search low speed is the last entry. After it, mCommandCount points one past
            ' the final X entry.
            buf = Integer.Parse(TxtPrmHomeSearchLowSpeedX.Text.Replace(",", ""))
            cvalue.NoParam1 = "C"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1

        Catch ex As Exception
            ' Same logging as above. The exception is rethrown, so the caller sees the failure
            ' after the partial entries have been added.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            Throw
        Finally
            ' Disposing here releases the ComPort even when a parse or conversion throws partway
            ' through the sequence.
            COM.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors MakeCommandParameterX with the Y-axis controls and the same thirteen parameter
    ''' numbers, but appends to gConfigurationCommandsY. It advances the same mCommandCount counter,
    ''' so the first Y entry goes at whatever index the counter holds when this method is called.
    ''' </summary>
    Private Sub MakeCommandParameterY()
        Dim mStr As String
        Dim COM As ComPort
        Dim co As ICreateCommandConfiguration
        Dim cvalue As SharedEnum.CommandValues
        cvalue = New SharedEnum.CommandValues
        co = New CreateCommand
        mStr = ""
        ' Unlike the X method, buf is declared before the Try. This makes no difference to the
        ' values sent.
        Dim buf As Integer = 0
        COM = New ComPort
        Try
            cvalue.Mode = "SET"
            cvalue.Command = "PRM"
            cvalue.Axis1 = "Y"
            buf = Integer.Parse(TxtPrmPostTimer1Y.Text.Replace(",", ""))
            cvalue.NoParam1 = "0"
            cvalue.Values = buf
            ' The array is grown to upper bound mCommandCount. If the counter starts above zero,
            ' the lower slots of gConfigurationCommandsY remain Nothing unless earlier calls
            ' filled them.
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmPostTimer2Y.Text.Replace(",", ""))
            cvalue.NoParam1 = "1"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmPostTimer3Y.Text.Replace(",", ""))
            cvalue.NoParam1 = "2"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            ' The Y home-search offset is converted to pulses with the Y pulse-scale numerator and
            ' denominator, parsed from the Y text boxes on each of these three conversion lines.
            buf = COM.GetPositionPulseValue(Double.Parse(TxtPrmHomeSearchOffsetY.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
            cvalue.NoParam1 = "3"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = COM.GetPositionPulseValue(Double.Parse(TxtPrmSoftwareLimitPlusY.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
            cvalue.NoParam1 = "4"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = COM.GetPositionPulseValue(Double.Parse(TxtPrmSoftwareLimitMinusY.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", "")), Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", "")))
            cvalue.NoParam1 = "5"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmEndPulseWidthY.Text.Replace(",", ""))
            cvalue.NoParam1 = "6"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            Dim buf2 As Long = 0
            ' The Y numerator and denominator are sent as Long values for parameters "7" and "8",
            ' and they are the same texts that drove the three conversions above.
            buf2 = Long.Parse(TxtPrmPulseScaleNumerationY.Text.Replace(",", ""))
            cvalue.NoParam1 = "7"
            cvalue.Values = buf2
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf2 = Long.Parse(TxtPrmPulseScaleDenominationY.Text.Replace(",", ""))
            cvalue.NoParam1 = "8"
            cvalue.Values = buf2
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmEncoderScaleNumerationY.Text.Replace(",", ""))
            cvalue.NoParam1 = "9"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmEncoderScaleDenominationY.Text.Replace(",", ""))
            cvalue.NoParam1 = "A"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            buf = Integer.Parse(TxtPrmStepOutDifferentialY.Text.Replace(",", ""))
            cvalue.NoParam1 = "B"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1
            ' The final Y entry, numbered "C". After it, mCommandCount has grown by thirteen since
            ' this method started, provided no step threw.
            buf = Integer.Parse(TxtPrmHomeSearchLowSpeedY.Text.Replace(",", ""))
            cvalue.NoParam1 = "C"
            cvalue.Values = buf
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = co.CreateCommandConfiguration(cvalue)
            mCommandCount += 1

        Catch ex As Exception
            ' The exception is logged with this method's name and rethrown, so entries already
            ' added to gConfigurationCommandsY remain.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod().Name)
            Throw
        Finally
            ' The ComPort created for the pulse conversions is disposed here whether or not an
            ' exception was thrown.
            COM.Dispose()
        End Try
    End Sub

End Class
