Option Strict Off
Option Explicit On

Imports System

Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form
#Region "Home Mode command "
    ''' <summary>
    ''' This turns the X-axis home-search combo boxes into eleven SET HOM commands, one per
    ''' selection. Each command carries the setting index in NoParam1 and the item Id as its value,
    ''' and they are appended to gConfigurationCommands in index order.
    ''' </summary>
    Private Sub MakeCommandHomeSearchModeX()
        Dim strInput As String = ""
        Dim SelectedCmbBoxItemStruct As MyComboBoxItem
        Dim CreateCommand As ICreateCommandConfiguration
        ' One CommandValues instance is reused for every entry. Mode, Command and Axis1 are set
        ' once, and only NoParam1 and Values change per entry. Any other field set on it for one
        ' entry therefore stays set for every entry after it.
        Dim mCommand As SharedEnum.CommandValues = New SharedEnum.CommandValues
        CreateCommand = New CreateCommand
        strInput = ""
        Try
            ' Mode, Command and Axis1 are identical for all eleven entries. Only the setting index
            ' and the selected value vary from one command to the next.
            mCommand.Mode = "SET"
            mCommand.Command = "HOM"
            mCommand.Axis1 = "X"
            'HOM	ASIX	Sensor	0 or 1	Set sensor mode			RW	SRAM
            SelectedCmbBoxItemStruct = CType(CmbHomSenserSignalX.SelectedItem, MyComboBoxItem)
            ' NoParam1 selects the HOM setting. The index runs from 0 to 9 and then jumps to B, so
            ' this routine sends nothing under A.
            mCommand.NoParam1 = "0"
            ' Values takes the selected item's Id rather than its display text. The Id of each
            ' combo item is what reaches the controller as the 0 or 1 setting.
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ' ReDim Preserve grows the array by one slot and keeps the earlier commands. With
            ' mCommandCount at 5, the upper bound becomes 5, the array holds 6 entries, and the
            ' new command goes at index 5.
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            ' mCommandCount is a form member and is not reset in these routines. Numbering
            ' continues from whatever value it held on entry, so the caller decides where the
            ' first new entry lands.
            mCommandCount = mCommandCount + 1

            'HOM			Home signal level	0 or 1	Set home signal level			RW	SRAM
            SelectedCmbBoxItemStruct = CType(CmbHomHomeSignalLevelX.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "1"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Z signal level	0 or 1	Set Z signal level			RW	SRAM
            SelectedCmbBoxItemStruct = CType(CmbHomZSignalLevelX.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "2"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Step 1 enable	0 (disable) or 1 (enable)	Set the step 1 enable 	(For detail refer to home point „EDetecting Home Routine )		RW	SRAM
            SelectedCmbBoxItemStruct = CType(CmbHomStep1EnableX.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "3"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Step 1 direction	0 (reverse) or 1 (forward)	Set direction		
            SelectedCmbBoxItemStruct = CType(CmbHomStep1DirectionX.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "4"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Step 2 enable	0 (disable) or 1 (enable)	Set the step 2 enable		
            SelectedCmbBoxItemStruct = CType(CmbHomStep2EnableX.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "5"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1
            'HOM			Step 2 direction	0 (reverse) or 1 (forward)	Set direction		
            SelectedCmbBoxItemStruct = CType(CmbHomStep2DirectionX.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "6"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1
            'HOM			Step 3 enable	0 (disable) or 1 (enable)	Set the step 3 enable		
            SelectedCmbBoxItemStruct = CType(CmbHomStep3EnableX.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "7"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Step 3 direction	0 (reverse) or 1 (forward)	Set direction		
            SelectedCmbBoxItemStruct = CType(CmbHomStep3DirectionX.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "8"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Step 4 enable	0 (disable) or 1 (enable)	Set the step 4 enable		
            SelectedCmbBoxItemStruct = CType(CmbHomStep4EnableX.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "9"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM	Option	X	Position clear at home search	0 (disable) or 1 (enable)	Set the origin point clear	G90/G91 mode must be set before executing home search for this option valid. Otherwise, this is invalid.		RW	SRAM
            SelectedCmbBoxItemStruct = CType(CmbHomPositionClearX.SelectedItem, MyComboBoxItem)
            ' This routine queues the position clear option without sending G90 or G91. Per the
            ' comment above, that mode has to be in place before the home search for the option to
            ' take effect.
            mCommand.NoParam1 = "B"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1
        Catch ex As Exception
            ' This logs the form type and this method's name, then the bare Throw passes the
            ' original exception up with its stack trace. Commands queued before the failure stay
            ' in the array, and mCommandCount still counts them.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' This reads the same eleven HOM settings as the X routine, but from the Y-axis controls, and
    ''' appends them to gConfigurationCommandsY. It advances the same mCommandCount that the X
    ''' routines use, so its slots start at the counter's value on entry.
    ''' </summary>
    Private Sub MakeCommandHomeSearchModeY()
        Dim strInput As String = ""
        Dim SelectedCmbBoxItemStruct As MyComboBoxItem
        Dim CreateCommand As ICreateCommandConfiguration
        Dim mCommand As SharedEnum.CommandValues = New SharedEnum.CommandValues
        CreateCommand = New CreateCommand
        strInput = ""
        Try
            mCommand.Mode = "SET"
            mCommand.Command = "HOM"
            mCommand.Axis1 = "Y"

            'HOM	ASIX	Sensor	0 or 1	Set sensor mode			RW	SRAM
            SelectedCmbBoxItemStruct = CType(CmbHomSenserSignalY.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "0"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ' Y entries are indexed by the shared counter, exactly as the X routine indexes
            ' gConfigurationCommands.
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Home signal level	0 or 1	Set home signal level			RW	SRAM
            SelectedCmbBoxItemStruct = CType(CmbHomHomeSignalLevelY.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "1"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Z signal level	0 or 1	Set Z signal level			RW	SRAM
            SelectedCmbBoxItemStruct = CType(CmbHomZSignalLevelY.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "2"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Step 1 enable	0 (disable) or 1 (enable)	Set the step 1 enable 	(For detail refer to home point „EDetecting Home Routine )		RW	SRAM
            SelectedCmbBoxItemStruct = CType(CmbHomStep1EnableY.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "3"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Step 1 direction	0 (reverse) or 1 (forward)	Set direction		
            SelectedCmbBoxItemStruct = CType(CmbHomStep1DirectionY.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "4"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Step 2 enable	0 (disable) or 1 (enable)	Set the step 2 enable		
            SelectedCmbBoxItemStruct = CType(CmbHomStep2EnableY.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "5"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1
            'HOM			Step 2 direction	0 (reverse) or 1 (forward)	Set direction		
            SelectedCmbBoxItemStruct = CType(CmbHomStep2DirectionY.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "6"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1
            'HOM			Step 3 enable	0 (disable) or 1 (enable)	Set the step 3 enable		
            SelectedCmbBoxItemStruct = CType(CmbHomStep3EnableY.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "7"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Step 3 direction	0 (reverse) or 1 (forward)	Set direction		
            SelectedCmbBoxItemStruct = CType(CmbHomStep3DirectionY.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "8"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM			Step 4 enable	0 (disable) or 1 (enable)	Set the step 4 enable		
            SelectedCmbBoxItemStruct = CType(CmbHomStep4EnableY.SelectedItem, MyComboBoxItem)
            mCommand.NoParam1 = "9"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'HOM	Option	Y	Position clear at home search	0 (disable) or 1 (enable)	Set the origin point clear	G90/G91 mode must be set before executing home search for this option valid. Otherwise, this is invalid.		RW	SRAM
            SelectedCmbBoxItemStruct = CType(CmbHomPositionClearY.SelectedItem, MyComboBoxItem)
            ' B is the Y position clear option. The same G90/G91 condition applies as for X, and
            ' this routine does not send that mode either.
            mCommand.NoParam1 = "B"
            mCommand.Values = SelectedCmbBoxItemStruct.Id
            ReDim Preserve gConfigurationCommandsY(mCommandCount)
            gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

#End Region

#Region "Split Pulse Command"
    ''' <summary>
    ''' This queues four split segments for the X axis. Each segment gets three SET SP commands for
    ''' length, pulse width and pulse count, making twelve entries in gConfigurationCommands.
    ''' </summary>
    Private Sub MakeCommandSplitPulseX()
        Dim strInput As String = ""
        Dim PulseData As Integer = 0
        Dim CreateCommand As ICreateCommandConfiguration
        Dim mCommand As SharedEnum.CommandValues = New SharedEnum.CommandValues
        CreateCommand = New CreateCommand
        strInput = ""
        ' Commas are removed before Integer.Parse, so "8,000,000" becomes 8000000. Empty or
        ' non-numeric text raises FormatException, and a number above Int32.MaxValue raises
        ' OverflowException. Either one ends the routine with only the earlier entries queued. The
        ' ranges listed in the comments are not checked here, so any parsed number is passed on as
        ' typed.
        Try
            mCommand.Mode = "SET"
            mCommand.Command = "SP"
            mCommand.Axis1 = "X"

            'Split 1
            mCommand.NoParam2 = "1"
            'SP asix	Cmd1	Split1-length	500-8,000,000	Set split length	Number is split replication cnt		W	Memory
            PulseData = Integer.Parse(TxtSpd1SplitLengthX.Text.Replace(",", ""))
            ' NoParam2, set just above, holds the segment number from 1 to 4 and stays the same
            ' for all three commands of that segment. NoParam1 picks the field: 0 for length, 1
            ' for pulse width, 2 for pulse count.
            mCommand.NoParam1 = "0"
            ' PulseData is reassigned before every entry, so each command carries only the value
            ' just parsed from its own text box.
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'SP asix	Cmd2	Split1-pulse width	100 - 32,000	Set pulse width			W	Memory
            PulseData = Integer.Parse(TxtSpd1PulseWidthX.Text.Replace(",", ""))
            mCommand.NoParam1 = "1"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1


            'SP asix	Cmd3	Split1-pulse count	50 - 8,000,000	Set pulse count			W	Memory
            PulseData = Integer.Parse(TxtSpd1PulseCountX.Text.Replace(",", ""))
            mCommand.NoParam1 = "2"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'Split 2
            mCommand.NoParam2 = "2"
            'SP asix	Cmd1	Split2-length	500-8,000,000	Set split length	Number is split replication cnt		W	Memory
            PulseData = Integer.Parse(TxtSpd2SplitLengthX.Text.Replace(",", ""))
            ' NoParam2 now holds 2 and NoParam1 restarts at 0. The pair of segment number and
            ' field keeps each of the twelve entries distinct.
            mCommand.NoParam1 = "0"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'SP asix	Cmd2	Split2-pulse width	100 - 32,000	Set pulse width			W	Memory
            PulseData = Integer.Parse(TxtSpd2PulseWidthX.Text.Replace(",", ""))
            mCommand.NoParam1 = "1"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1


            'SP asix	Cmd3	Split2-pulse count	50 - 8,000,000	Set pulse count			W	Memory
            PulseData = Integer.Parse(TxtSpd2PulseCountX.Text.Replace(",", ""))
            mCommand.NoParam1 = "2"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'Split 3
            mCommand.NoParam2 = "3"
            'SP asix	Cmd1	Split3-length	500-8,000,000	Set split length	Number is split replication cnt		W	Memory
            PulseData = Integer.Parse(TxtSpd3SplitLengthX.Text.Replace(",", ""))
            mCommand.NoParam1 = "0"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'SP asix	Cmd2	Split3-pulse width	100 - 32,000	Set pulse width			W	Memory
            PulseData = Integer.Parse(TxtSpd3PulseWidthX.Text.Replace(",", ""))
            mCommand.NoParam1 = "1"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1


            'SP asix	Cmd3	Split3-pulse count	50 - 8,000,000	Set pulse count			W	Memory
            PulseData = Integer.Parse(TxtSpd3PulseCountX.Text.Replace(",", ""))
            mCommand.NoParam1 = "2"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1



            'Split 4
            mCommand.NoParam2 = "4"
            'SP asix	Cmd1	Split4-length	500-8,000,000	Set split length	Number is split replication cnt		W	Memory
            PulseData = Integer.Parse(TxtSpd4SplitLengthX.Text.Replace(",", ""))
            mCommand.NoParam1 = "0"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1

            'SP asix	Cmd2	Split4-pulse width	100 - 32,000	Set pulse width			W	Memory
            PulseData = Integer.Parse(TxtSpd4PulseWidthX.Text.Replace(",", ""))
            mCommand.NoParam1 = "1"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1


            'SP asix	Cmd3	Split4-pulse count	50 - 8,000,000	Set pulse count			W	Memory
            PulseData = Integer.Parse(TxtSpd4PulseCountX.Text.Replace(",", ""))
            mCommand.NoParam1 = "2"
            mCommand.Values = PulseData
            ReDim Preserve gConfigurationCommands(mCommandCount)
            gConfigurationCommands(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
            mCommandCount = mCommandCount + 1
        Catch ex As Exception
            ' A parse failure in any of the twelve fields lands here. Entries from earlier
            ' segments remain queued and counted.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' This is the Y-axis counterpart of the split routine. It reads the Y text boxes and appends
    ''' to gConfigurationCommandsY with the same segment and field numbering.
    ''' </summary>
    Private Sub MakeCommandSplitPulseY()
        Dim strInput As String = ""
        Dim PulseData As Integer = 0
        Dim CreateCommand As ICreateCommandConfiguration
        Dim mCommand As SharedEnum.CommandValues = New SharedEnum.CommandValues
        CreateCommand = New CreateCommand
        strInput = ""
        Try
            ' In PilotModel execution mode this routine queues nothing for Y and leaves
            ' mCommandCount unchanged. The X split routine has no such check and always queues its
            ' twelve entries.
            If gExecMode <> SharedEnum.ExecMode.AnAxis Then
                mCommand.Mode = "SET"
                mCommand.Command = "SP"
                mCommand.Axis1 = "Y"

                'Split 1
                mCommand.NoParam2 = "1"
                'SP asix	Cmd1	Split1-length	500-8,000,000	Set split length	Number is split replication cnt		W	Memory
                PulseData = Integer.Parse(TxtSpd1SplitLengthY.Text.Replace(",", ""))
                mCommand.NoParam1 = "0"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1

                'SP asix	Cmd2	Split1-pulse width	100 - 32,000	Set pulse width			W	Memory
                PulseData = Integer.Parse(TxtSpd1PulseWidthY.Text.Replace(",", ""))
                mCommand.NoParam1 = "1"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1


                'SP asix	Cmd3	Split1-pulse count	50 - 8,000,000	Set pulse count			W	Memory
                PulseData = Integer.Parse(TxtSpd1PulseCountY.Text.Replace(",", ""))
                mCommand.NoParam1 = "2"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1

                'Split 2
                mCommand.NoParam2 = "2"
                'SP asix	Cmd1	Split2-length	500-8,000,000	Set split length	Number is split replication cnt		W	Memory
                PulseData = Integer.Parse(TxtSpd2SplitLengthY.Text.Replace(",", ""))
                mCommand.NoParam1 = "0"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1

                'SP asix	Cmd2	Split2-pulse width	100 - 32,000	Set pulse width			W	Memory
                PulseData = Integer.Parse(TxtSpd2PulseWidthY.Text.Replace(",", ""))
                mCommand.NoParam1 = "1"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1


                'SP asix	Cmd3	Split2-pulse count	50 - 8,000,000	Set pulse count			W	Memory
                PulseData = Integer.Parse(TxtSpd2PulseCountY.Text.Replace(",", ""))
                mCommand.NoParam1 = "2"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1

                'Split 3
                mCommand.NoParam2 = "3"
                'SP asix	Cmd1	Split3-length	500-8,000,000	Set split length	Number is split replication cnt		W	Memory
                PulseData = Integer.Parse(TxtSpd3SplitLengthY.Text.Replace(",", ""))
                mCommand.NoParam1 = "0"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1

                'SP asix	Cmd2	Split3-pulse width	100 - 32,000	Set pulse width			W	Memory
                PulseData = Integer.Parse(TxtSpd3PulseWidthY.Text.Replace(",", ""))
                mCommand.NoParam1 = "1"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1


                'SP asix	Cmd3	Split3-pulse count	50 - 8,000,000	Set pulse count			W	Memory
                PulseData = Integer.Parse(TxtSpd3PulseCountY.Text.Replace(",", ""))
                mCommand.NoParam1 = "2"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1



                'Split 4
                mCommand.NoParam2 = "4"
                'SP asix	Cmd1	Split4-length	500-8,000,000	Set split length	Number is split replication cnt		W	Memory
                PulseData = Integer.Parse(TxtSpd4SplitLengthY.Text.Replace(",", ""))
                mCommand.NoParam1 = "0"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1

                'SP asix	Cmd2	Split4-pulse width	100 - 32,000	Set pulse width			W	Memory
                PulseData = Integer.Parse(TxtSpd4PulseWidthY.Text.Replace(",", ""))
                mCommand.NoParam1 = "1"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1


                'SP asix	Cmd3	Split4-pulse count	50 - 8,000,000	Set pulse count			W	Memory
                PulseData = Integer.Parse(TxtSpd4PulseCountY.Text.Replace(",", ""))
                mCommand.NoParam1 = "2"
                mCommand.Values = PulseData
                ReDim Preserve gConfigurationCommandsY(mCommandCount)
                gConfigurationCommandsY(mCommandCount) = CreateCommand.CreateCommandConfiguration(mCommand)
                mCommandCount = mCommandCount + 1
            End If
        Catch ex As Exception
            ' In PilotModel mode nothing above runs, so this handler can only be reached in other
            ' modes.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

#End Region
End Class
