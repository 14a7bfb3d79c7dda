' Builds the batch of "SET" configuration commands that this form stores in two shared arrays:
' gConfigurationCommands for X-axis entries and gConfigurationCommandsY for Y-axis entries. Each
' entry starts as a CommandValues record holding the mode, command name, axis, parameter numbers
' and value, and CreateCommand.CreateCommandConfiguration turns it into the stored entry.
' MakeCommandModeY reads the Y-axis MOD combo boxes. MakeCommandSpeedX walks the four X speed
' slots and calls one helper per DS parameter in a fixed order. Every append uses the form's
' shared counter mCommandCount as its index and then advances it by one.
Option Explicit On

Imports MD5230D.SharedEnum
Imports MD5230D.Configuration

Partial Public Class FrmConfiguration
    Inherits Form

#Region "Form Variables"

    ''' <summary>
    ''' Appends eleven MOD entries to the Y array, one per combo box, in the order the statements
    ''' appear below. The same CommandValues instance is reused for all eleven, so Mode, Command and
    ''' Axis1 are set once and only NoParam1 and Values change between appends. If any step throws,
    ''' the entries already appended stay in the array and mCommandCount stays advanced.
    ''' </summary>
    Private Sub MakeCommandModeY()
        Dim lErrString As String
        Dim lComboBoxItem As MyComboBoxItem
        Dim lCreateCommand As ICreateCommandConfiguration

        Dim lConfigurationCommand As CommandValues

        ' One record and one builder serve every append in this method. CreateCommandConfiguration
        ' is called after each change to NoParam1 and Values, so each entry is built from that
        ' moment's values.
        lConfigurationCommand = New CommandValues
        lCreateCommand = New CreateCommand

        lErrString = ""

        Try

            'MOD	Target	0	0 : Single Axis 1 : Center 2 : Linear	2A	”1”~“2”	3A 30h ~33h	
            lConfigurationCommand.Mode = "SET"
            lConfigurationCommand.Command = "MOD"
            lConfigurationCommand.Axis1 = "Y"


            ' SelectedItem is read as MyComboBoxItem. If a combo box has no selection, the
            ' variable is Nothing and reading Id throws, which the Catch below logs and rethrows.
            lComboBoxItem = CmbModRunCurrentY.SelectedItem
            ' NoParam1 picks which MOD sub-parameter this entry sets. Values takes the Id of the
            ' chosen item, not its display text.
            lConfigurationCommand.NoParam1 = "0"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ' ReDim Preserve grows the array to exactly mCommandCount + 1 elements and keeps the
            ' existing ones. For example, with mCommandCount = 5 the array becomes indices 0..5,
            ' the new entry goes to index 5, and the counter becomes 6.
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1

            lComboBoxItem = CmbModRestCurrentY.SelectedItem
            lConfigurationCommand.NoParam1 = "1"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            lComboBoxItem = CmbModStepResolutionY.SelectedItem
            lConfigurationCommand.NoParam1 = "2"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            lComboBoxItem = CmbModAutoCurrentReductionY.SelectedItem
            lConfigurationCommand.NoParam1 = "3"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            lComboBoxItem = CmbModHardwareLimitStopModeY.SelectedItem
            lConfigurationCommand.NoParam1 = "4"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            lComboBoxItem = CmbModHardwareLimitActiveLevelY.SelectedItem
            lConfigurationCommand.NoParam1 = "5"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            lComboBoxItem = CmbModSoftwareLimitEnableY.SelectedItem
            lConfigurationCommand.NoParam1 = "6"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            lComboBoxItem = CmbModSoftwareLimitStopModeY.SelectedItem
            lConfigurationCommand.NoParam1 = "7"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            lComboBoxItem = CmbModEndPulseY.SelectedItem
            lConfigurationCommand.NoParam1 = "8"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            lComboBoxItem = CmbModStepOutDetectionY.SelectedItem
            ' Sub-parameters "B" and "C" are appended before "9" and "A". Array positions follow
            ' statement order, not parameter order, so moving a block changes the index of every
            ' entry after it.
            lConfigurationCommand.NoParam1 = "B"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            lComboBoxItem = CmbModStepOutDetectingTimingY.SelectedItem
            lConfigurationCommand.NoParam1 = "C"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            ' "9" and "A" come last, so they take the final two slots of this method's appends.
            lComboBoxItem = CmbModPowerOnHomeSearchStartY.SelectedItem
            lConfigurationCommand.NoParam1 = "9"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1


            lComboBoxItem = CmbModPowerOnProgramStartY.SelectedItem
            lConfigurationCommand.NoParam1 = "A"
            lConfigurationCommand.Values = lComboBoxItem.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            mCommandCount = mCommandCount + 1

            ' Exit Sub leaves from inside the Try after the last append. The empty Finally still
            ' runs, and nothing else follows.
            Exit Sub
        Catch ex As Exception
            ' The log line joins the exception message, the runtime type name of the form and this
            ' method's name with "::", for example "<message> FrmConfiguration::MakeCommandModeY".
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
            ' A bare Throw rethrows the same exception with its stack trace intact, so the caller
            ' still sees the failure after it is logged.
            Throw
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Builds the DS entries for X speed slots 1 to 4. Each slot reads its mode combo box and then
    ''' calls eight helpers that append sub-parameters 0 to 7 in order, so a full run adds 32
    ''' entries to gConfigurationCommands. All of these helpers route on "X", so none of these
    ''' entries go to the Y array.
    ''' </summary>
    Private Sub MakeCommandSpeedX()
        Try
            'DSD1

            Dim lComboBoxItem As MyComboBoxItem

            ' The selected item's Id is the speed-mode code. It is parsed to Int16 again for each
            ' helper call, so a non-numeric Id throws FormatException before the first helper of
            ' that slot runs.
            lComboBoxItem = CmbDsd1ModeX.SelectedItem
            ' Sub-parameter 0 carries the mode code itself. The later helpers take the same parsed
            ' code as their mode argument.
            MakeCommandSetSpeedMode("X", "1", Dsd1ModeX, Int16.Parse(lComboBoxItem.Id), CmbDsd1ModeX)
            ' The start speed comes from the form field mDsd1StartSpeedX, not from a text box. The
            ' acceleration rate, deceleration rate and acceleration increase below also come from
            ' m-prefixed fields.
            MakeCommandSetSpeedStartSpeed("X", "1", Dsd1ModeX, Int16.Parse(lComboBoxItem.Id), Dsd1StartSpeedX, mDsd1StartSpeedX)
            ' Drive speed, acceleration time and deceleration time are read from text boxes inside
            ' their helpers. Those helpers turn empty text into a default and throw on text that
            ' is not an integer.
            MakeCommandSetSpeedDriveSpeed("X", "1", Dsd1ModeX, Int16.Parse(lComboBoxItem.Id), Dsd1DriveSpeedX, TxtDsd1DriveSpeedX)
            MakeCommandSetAccelerationTime("X", "1", Dsd1ModeX, Int16.Parse(lComboBoxItem.Id), Dsd1AccelerationTimeX, TxtDsd1AccelerationTimeX)
            MakeCommandSetDecelerationTime("X", "1", Dsd1ModeX, Int16.Parse(lComboBoxItem.Id), Dsd1DecelerationTimeX, TxtDsd1DecelerationTimeX)


            ' Sub-parameters 5, 6 and 7 are passed through unchanged from form fields, with no
            ' dependence on the mode.
            MakeCommandSetAccelerationRate("X", "1", Dsd1ModeX, Int16.Parse(lComboBoxItem.Id), Dsd1AccelerationRateX, mDsd1AccelerationRateX)
            MakeCommandSetDecelerationRate("X", "1", Dsd1ModeX, Int16.Parse(lComboBoxItem.Id), Dsd1DecelerationRateX, mDsd1DecelerationRateX)
            MakeCommandSetAccelerationIncrease("X", "1", Dsd1ModeX, Int16.Parse(lComboBoxItem.Id), Dsd1AccelerationIncreaseX, mDsd1AccelerationIncreaseX)


            'DSD2
            lComboBoxItem = CmbDsd2ModeX.SelectedItem
            ' Slot 2 uses the same eight calls as slot 1, with SpeedNo "2" and the Dsd2 controls
            ' and fields. A failure in slot 1 means slot 2 is never reached.
            MakeCommandSetSpeedMode("X", "2", Dsd2ModeX, Int16.Parse(lComboBoxItem.Id), CmbDsd2ModeX)
            MakeCommandSetSpeedStartSpeed("X", "2", Dsd2ModeX, Int16.Parse(lComboBoxItem.Id), Dsd2StartSpeedX, mDsd2StartSpeedX)
            MakeCommandSetSpeedDriveSpeed("X", "2", Dsd2ModeX, Int16.Parse(lComboBoxItem.Id), Dsd2DriveSpeedX, TxtDsd2DriveSpeedX)
            MakeCommandSetAccelerationTime("X", "2", Dsd2ModeX, Int16.Parse(lComboBoxItem.Id), Dsd2AccelerationTimeX, TxtDsd2AccelerationTimeX)
            MakeCommandSetDecelerationTime("X", "2", Dsd2ModeX, Int16.Parse(lComboBoxItem.Id), Dsd2DecelerationTimeX, TxtDsd2DecelerationTimeX)


            MakeCommandSetAccelerationRate("X", "2", Dsd2ModeX, Int16.Parse(lComboBoxItem.Id), Dsd2AccelerationRateX, mDsd2AccelerationRateX)
            MakeCommandSetDecelerationRate("X", "2", Dsd2ModeX, Int16.Parse(lComboBoxItem.Id), Dsd2DecelerationRateX, mDsd2DecelerationRateX)
            MakeCommandSetAccelerationIncrease("X", "2", Dsd2ModeX, Int16.Parse(lComboBoxItem.Id), Dsd2AccelerationIncreaseX, mDsd2AccelerationIncreaseX)

            'DSD3
            lComboBoxItem = CmbDsd3ModeX.SelectedItem
            ' Slot 3 repeats the pattern with SpeedNo "3".
            MakeCommandSetSpeedMode("X", "3", Dsd3ModeX, Int16.Parse(lComboBoxItem.Id), CmbDsd3ModeX)
            MakeCommandSetSpeedStartSpeed("X", "3", Dsd3ModeX, Int16.Parse(lComboBoxItem.Id), Dsd3StartSpeedX, mDsd3StartSpeedX)
            MakeCommandSetSpeedDriveSpeed("X", "3", Dsd3ModeX, Int16.Parse(lComboBoxItem.Id), Dsd3DriveSpeedX, TxtDsd3DriveSpeedX)
            MakeCommandSetAccelerationTime("X", "3", Dsd3ModeX, Int16.Parse(lComboBoxItem.Id), Dsd3AccelerationTimeX, TxtDsd3AccelerationTimeX)
            MakeCommandSetDecelerationTime("X", "3", Dsd3ModeX, Int16.Parse(lComboBoxItem.Id), Dsd3DecelerationTimeX, TxtDsd3DecelerationTimeX)


            MakeCommandSetAccelerationRate("X", "3", Dsd3ModeX, Int16.Parse(lComboBoxItem.Id), Dsd3AccelerationRateX, mDsd3AccelerationRateX)
            MakeCommandSetDecelerationRate("X", "3", Dsd3ModeX, Int16.Parse(lComboBoxItem.Id), Dsd3DecelerationRateX, mDsd3DecelerationRateX)
            MakeCommandSetAccelerationIncrease("X", "3", Dsd3ModeX, Int16.Parse(lComboBoxItem.Id), Dsd3AccelerationIncreaseX, mDsd3AccelerationIncreaseX)

            'DSD4
            lComboBoxItem = CmbDsd4ModeX.SelectedItem
            ' Slot 4 repeats the pattern with SpeedNo "4". Its eight entries are the last ones
            ' this method appends.
            MakeCommandSetSpeedMode("X", "4", Dsd4ModeX, Int16.Parse(lComboBoxItem.Id), CmbDsd4ModeX)
            MakeCommandSetSpeedStartSpeed("X", "4", Dsd4ModeX, Int16.Parse(lComboBoxItem.Id), Dsd4StartSpeedX, mDsd4StartSpeedX)
            MakeCommandSetSpeedDriveSpeed("X", "4", Dsd4ModeX, Int16.Parse(lComboBoxItem.Id), Dsd4DriveSpeedX, TxtDsd4DriveSpeedX)
            MakeCommandSetAccelerationTime("X", "4", Dsd4ModeX, Int16.Parse(lComboBoxItem.Id), Dsd4AccelerationTimeX, TxtDsd4AccelerationTimeX)
            MakeCommandSetDecelerationTime("X", "4", Dsd4ModeX, Int16.Parse(lComboBoxItem.Id), Dsd4DecelerationTimeX, TxtDsd4DecelerationTimeX)


            MakeCommandSetAccelerationRate("X", "4", Dsd4ModeX, Int16.Parse(lComboBoxItem.Id), Dsd4AccelerationRateX, mDsd4AccelerationRateX)
            MakeCommandSetDecelerationRate("X", "4", Dsd4ModeX, Int16.Parse(lComboBoxItem.Id), Dsd4DecelerationRateX, mDsd4DecelerationRateX)
            MakeCommandSetAccelerationIncrease("X", "4", Dsd4ModeX, Int16.Parse(lComboBoxItem.Id), Dsd4AccelerationIncreaseX, mDsd4AccelerationIncreaseX)
        Catch ex As Exception

            ' Only the message is logged here. An exception raised inside a helper has already
            ' been logged there with the form and method names, so it shows up twice on the
            ' console before the rethrow.
            Console.WriteLine(ex.Message)
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Appends DS sub-parameter 0, the speed mode, for one slot. The value is the numeric mode code
    ''' as text, for example mode 2 on slot "3" gives NoParam1 "0", NoParam2 "3", Values "2".
    ''' </summary>
    Private Sub MakeCommandSetSpeedMode(Axis As String, SpeedNo As String, SpeedModeOrg As Int16, SpeedMode As Int16, Ctl As System.Windows.Forms.ComboBox)

        Dim lErrString As String
        Dim lCreateCommand As ICreateCommandConfiguration

        Dim lConfigurationCommand As CommandValues

        lConfigurationCommand = New CommandValues
        lCreateCommand = New CreateCommand

        lErrString = ""

        Try

            lConfigurationCommand.Mode = "SET"
            lConfigurationCommand.Command = "DS"
            lConfigurationCommand.Axis1 = Axis
            ' NoParam2 carries the slot number and NoParam1 carries the DS sub-parameter. The two
            ' must not be swapped, because every DS helper below uses this same split.
            lConfigurationCommand.NoParam2 = SpeedNo
            lConfigurationCommand.NoParam1 = "0"
            lConfigurationCommand.Values = SpeedMode.ToString
            ' Only the exact string "X" selects the X array. Any other axis value, including "Y",
            ' appends to gConfigurationCommandsY. Both branches use mCommandCount as the index.
            If Axis = "X" Then
                ReDim Preserve gConfigurationCommands(mCommandCount)
                gConfigurationCommands(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            Else
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            End If
            ' The counter advances once whichever array was written, so it counts all appends
            ' across both arrays.
            mCommandCount = mCommandCount + 1

            Exit Sub
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Appends DS sub-parameter 1, the start speed, taking the value as passed in. No parsing or
    ''' defaulting happens here.
    ''' </summary>
    Private Sub MakeCommandSetSpeedStartSpeed(Axis As String, SpeedNo As String, SpeedModeOrg As Int16, SpeedMode As Int16, StartSpeedOrg As Int32, StartSpeed As Int32)

        Dim lErrString As String
        Dim lCreateCommand As ICreateCommandConfiguration

        Dim lConfigurationCommand As CommandValues

        lConfigurationCommand = New CommandValues
        lCreateCommand = New CreateCommand

        lErrString = ""

        Try

            lConfigurationCommand.Mode = "SET"
            lConfigurationCommand.Command = "DS"
            lConfigurationCommand.Axis1 = Axis
            lConfigurationCommand.NoParam1 = "1"
            lConfigurationCommand.NoParam2 = SpeedNo
            ' The Int32 start speed is assigned to Values directly, without ToString. The other
            ' helpers call ToString explicitly.
            lConfigurationCommand.Values = StartSpeed
            If Axis = "X" Then
                ReDim Preserve gConfigurationCommands(mCommandCount)
                gConfigurationCommands(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            Else
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            End If
            mCommandCount = mCommandCount + 1

            Exit Sub
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Appends DS sub-parameter 2, the drive speed, read from the given text box. Empty text
    ''' becomes 0, and text that is not an integer throws FormatException.
    ''' </summary>
    Private Sub MakeCommandSetSpeedDriveSpeed(Axis As String, SpeedNo As String, SpeedModeOrg As Int16, SpeedMode As Int16, DriveSpeedOrg As Int32, Ctl As System.Windows.Forms.TextBox)

        Dim lErrString As String
        Dim lCreateCommand As ICreateCommandConfiguration

        Dim lConfigurationCommand As CommandValues

        lConfigurationCommand = New CommandValues
        lCreateCommand = New CreateCommand

        lErrString = ""

        Try
            Dim lDriveSpeed As Int32
            lDriveSpeed = 0
            ' Only the empty string takes the default of 0. Text such as a single space goes on to
            ' Int32.Parse.
            If Ctl.Text <> "" Then
                ' Commas are stripped before parsing so that grouped numbers are accepted. For
                ' example, "12,500" becomes 12500 and is stored as "12500".
                lDriveSpeed = Int32.Parse(Ctl.Text.Replace(",", ""))
            End If


            lConfigurationCommand.Mode = "SET"
            lConfigurationCommand.Command = "DS"
            lConfigurationCommand.Axis1 = Axis
            lConfigurationCommand.NoParam1 = "2"
            lConfigurationCommand.NoParam2 = SpeedNo
            lConfigurationCommand.Values = lDriveSpeed.ToString
            If Axis = "X" Then
                ReDim Preserve gConfigurationCommands(mCommandCount)
                gConfigurationCommands(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            Else
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            End If
            mCommandCount = mCommandCount + 1

            Exit Sub
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Appends DS sub-parameter 3, the acceleration time. Its value depends on the mode after the
    ''' change, and 1 is the fallback.
    ''' </summary>
    Private Sub MakeCommandSetAccelerationTime(Axis As String, SpeedNo As String, SpeedModeOrg As Int16, SpeedModeAfter As Int16, AccelerationTimeOrg As Int32, Ctl As System.Windows.Forms.TextBox)
        Dim lAccelerationTime As Int32
        Dim lErrString As String
        Dim lCreateCommand As ICreateCommandConfiguration

        Dim lConfigurationCommand As CommandValues
        lConfigurationCommand = New CommandValues
        lCreateCommand = New CreateCommand

        lErrString = ""
        lAccelerationTime = 0
        Try
            ' In Constant mode the text box is ignored and the value is always 1. For example,
            ' text "200" in Constant mode still gives "1".
            If SpeedModeAfter = SharedEnum.SpeedMode.Constant Then
                lAccelerationTime = 1
            Else
                ' In any other mode, non-empty text is parsed with commas removed, so "1,000"
                ' gives 1000. Empty text gives 1.
                If Ctl.Text <> "" Then
                    lAccelerationTime = Int32.Parse(Ctl.Text.Replace(",", ""))
                Else
                    lAccelerationTime = 1
                End If
            End If


            lConfigurationCommand.Mode = "SET"
            lConfigurationCommand.Command = "DS"
            lConfigurationCommand.Axis1 = Axis
            lConfigurationCommand.NoParam1 = "3"
            lConfigurationCommand.NoParam2 = SpeedNo
            lConfigurationCommand.Values = lAccelerationTime.ToString
            If Axis = "X" Then
                ReDim Preserve gConfigurationCommands(mCommandCount)
                gConfigurationCommands(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            Else
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            End If
            mCommandCount = mCommandCount + 1

            Exit Sub
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Appends DS sub-parameter 4, the deceleration time. The text box is consulted only in
    ''' Trapezoid3 mode.
    ''' </summary>
    Private Sub MakeCommandSetDecelerationTime(Axis As String, SpeedNo As String, SpeedModeOrg As Int16, SpeedModeAfter As Int16, DecelerationTimeOrg As Int32, Ctl As System.Windows.Forms.TextBox)

        Dim lErrString As String
        Dim lCreateCommand As ICreateCommandConfiguration

        Dim lConfigurationCommand As CommandValues
        Dim lDecelerationTime As Int32

        lConfigurationCommand = New CommandValues
        lCreateCommand = New CreateCommand

        lErrString = ""
        lDecelerationTime = 0
        Try
            ' In Trapezoid3 mode the text is parsed with commas removed, and empty text gives 1.
            ' Every other mode, Constant included, gives 1 whatever the box holds.
            If SpeedModeAfter = SharedEnum.SpeedMode.Trapezoid3 Then
                If Ctl.Text <> "" Then
                    lDecelerationTime = Int32.Parse(Ctl.Text.Replace(",", ""))
                Else
                    lDecelerationTime = 1
                End If
            Else
                lDecelerationTime = 1
            End If
            lConfigurationCommand.Mode = "SET"
            lConfigurationCommand.Command = "DS"
            lConfigurationCommand.Axis1 = Axis
            lConfigurationCommand.NoParam1 = "4"
            lConfigurationCommand.NoParam2 = SpeedNo
            ' The Int32 deceleration time is assigned to Values without ToString, as in the
            ' start-speed helper.
            lConfigurationCommand.Values = lDecelerationTime
            If Axis = "X" Then
                ReDim Preserve gConfigurationCommands(mCommandCount)
                gConfigurationCommands(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            Else
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            End If
            mCommandCount = mCommandCount + 1

            Exit Sub
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Appends DS sub-parameter 5, the acceleration rate, passing the given value through as text.
    ''' The mode arguments do not affect the value written here.
    ''' </summary>
    Private Sub MakeCommandSetAccelerationRate(Axis As String, SpeedNo As String, SpeedModeOrg As Int16, SpeedModeAfter As Int16, AccelerationRateOrg As Int32, AccelerationRate As Int32)

        Dim lConfigurationCommand As CommandValues
        Dim lErrString As String
        Dim lCreateCommand As ICreateCommandConfiguration

        lConfigurationCommand = New CommandValues
        lCreateCommand = New CreateCommand

        lErrString = ""

        Try
            lConfigurationCommand.Mode = "SET"
            lConfigurationCommand.Command = "DS"
            lConfigurationCommand.Axis1 = Axis
            lConfigurationCommand.NoParam1 = "5"
            lConfigurationCommand.NoParam2 = SpeedNo
            lConfigurationCommand.Values = AccelerationRate.ToString
            If Axis = "X" Then
                ReDim Preserve gConfigurationCommands(mCommandCount)
                gConfigurationCommands(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            Else
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            End If
            mCommandCount = mCommandCount + 1

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Appends DS sub-parameter 6, the deceleration rate, with the same pass-through and axis
    ''' routing as the acceleration rate.
    ''' </summary>
    Private Sub MakeCommandSetDecelerationRate(Axis As String, SpeedNo As String, SpeedModeOrg As Int16, SpeedModeAfter As Int16, DecelerationRateOrg As Int32, DecelerationRate As Int32)

        Dim lConfigurationCommand As CommandValues
        Dim lErrString As String
        Dim lCreateCommand As ICreateCommandConfiguration

        lConfigurationCommand = New CommandValues
        lCreateCommand = New CreateCommand

        lErrString = ""

        Try
            lConfigurationCommand.Mode = "SET"
            lConfigurationCommand.Command = "DS"
            lConfigurationCommand.Axis1 = Axis
            lConfigurationCommand.NoParam1 = "6"
            lConfigurationCommand.NoParam2 = SpeedNo
            lConfigurationCommand.Values = DecelerationRate.ToString
            If Axis = "X" Then
                ReDim Preserve gConfigurationCommands(mCommandCount)
                gConfigurationCommands(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            Else
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            End If

            ' As in every helper, the counter moves only after a successful append. If
            ' CreateCommandConfiguration throws, the array has already been grown by one slot but
            ' the counter has not advanced.
            mCommandCount = mCommandCount + 1

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Appends DS sub-parameter 7, the acceleration increase. It is the last entry of each slot in
    ''' MakeCommandSpeedX's sequence.
    ''' </summary>
    Private Sub MakeCommandSetAccelerationIncrease(Axis As String, SpeedNo As String, SpeedModeOrg As Int16, SpeedModeAfter As Int16, AccelerationIncreaseOrg As Int32, AccelerationIncrease As Int32)

        Dim lConfigurationCommand As CommandValues
        Dim lErrString As String
        Dim lCreateCommand As ICreateCommandConfiguration

        lConfigurationCommand = New CommandValues
        lCreateCommand = New CreateCommand

        lErrString = ""

        Try
            lConfigurationCommand.Mode = "SET"
            lConfigurationCommand.Command = "DS"
            lConfigurationCommand.Axis1 = Axis
            lConfigurationCommand.NoParam1 = "7"
            lConfigurationCommand.NoParam2 = SpeedNo
            lConfigurationCommand.Values = AccelerationIncrease.ToString
            If Axis = "X" Then
                ReDim Preserve gConfigurationCommands(mCommandCount)
                gConfigurationCommands(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            Else
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = lCreateCommand.CreateCommandConfiguration(lConfigurationCommand)
            End If

            ' After this append the next slot's mode entry, or whatever the caller appends next,
            ' lands at the new mCommandCount.
            mCommandCount = mCommandCount + 1

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.[GetType]().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

#End Region

End Class
