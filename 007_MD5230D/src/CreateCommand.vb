' Turns a filled SharedEnum.CommandValues record into a single space-separated command line for a
' controller, choosing the layout from the Command text. Program steps, configuration parameters
' and direct communication commands each have their own builder, reached through the three
' implemented interfaces. SendCreateCommand builds direct commands with the same rules as the
' communication builder except in its RPE and PST case. No builder keeps state between calls; each
' reads only the record it is given. Each returns an empty string when no case matches the command
' or a field check fails, and rethrows any exception raised while building.
Option Strict On

''' <summary>
''' The class holds no fields, so one instance can serve any number of calls;
''' CreateCommandConfiguration is Private, so outside the class it is reachable only through an
''' ICreateCommandConfiguration reference.
''' </summary>
Public Class CreateCommand
    Implements ICreateCommandConfiguration, ICreateCommandCommunication, ICreateCommandProgram
    ''' <summary>
    ''' Builds one program line. PRG GET and PRG SET produce a short request addressed by Axis1.
    ''' Every step command is laid out as a fixed prefix of Mode, Axis1, PrgmLabel, PrgmJumpLabel,
    ''' PrgmRowNo and Command, followed by that step's own arguments. Blank prefix fields still emit
    ''' their separating space, so each field keeps its position; a blank label, for example, gives
    ''' two adjacent spaces.
    ''' </summary>
    Function CreateCommandProgram(Params As SharedEnum.CommandValues) As String Implements ICreateCommandProgram.CreateCommandProgram
        ' Starts empty, so a command with no matching Case, or a LNI, CWI or CCW step on an axis
        ' other than X or Y, returns "".
        Dim commandString As String = ""
        Try
            Select Case Params.Command
                Case "PRG GET"
                    'If program data blank, get all program from ID program, insert program
                    If Params.PrgmData = "" Then
                        ' Axis1 X gives "PRG GET X" here, and PrgmData 4 in the Else branch gives
                        ' "PRG GET X 4".
                        commandString = Params.Command + " " + Params.Axis1
                    Else
                        'Else get program step by index.
                        commandString = Params.Command + " " + Params.Axis1 + " " + Params.PrgmData
                    End If
                Case "PRG SET"
                    'Set all program command to axis 1
                    If Params.PrgmData = "" Then
                        ' Same layout as PRG GET: "PRG SET X" alone, or with PrgmData appended
                        ' after one more space.
                        commandString = Params.Command + " " + Params.Axis1
                    Else
                        commandString = Params.Command + " " + Params.Axis1 + " " + Params.PrgmData
                    End If
                Case "ABS", "INC", "ABB", "ICB"
                    ' Move steps carry speed, timer and end-point values, each tagged by its
                    ' letter with no space after it. With Mode m, Axis1 X, label L1, jump label
                    ' J2, row 3, PrgmData 100, speed 50, timer 0 and end point 1, an ABS step
                    ' reads "m X L1 J2 3 ABS 100 S50 T0 E1".
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + " " + _
                        Params.PrgmData + " S" + Params.PrgmSpeed + " T" + Params.PrgmTimer + " E" + Params.PrgmEndP
                Case "ABA", "ICA"
                    ' These steps take data and a speed only, so the line stops after the S field,
                    ' for example "... ICA 100 S50".
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + " " + _
                        Params.PrgmData + " S" + Params.PrgmSpeed
                Case "CNT"
                    ' CNT uses the same data-and-speed tail as ABA and ICA.
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + " " + _
                        Params.PrgmData + " S" + Params.PrgmSpeed
                Case "IST", "SST"
                    ' Timer steps put no data field between the command and its T field, for
                    ' example "... SST T20".
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + _
                        " T" + Params.PrgmTimer
                Case "RET", "RED", "END", "PST", "WTY", "WTE", "PAS", "NOP", "BLK"
                    ' These steps take no arguments, so the line ends with the command name right
                    ' after the fixed prefix.
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command
                Case "OUT"
                    ' The PrgmData text is handed to CheckItem.SetDataPrgmParameter and the parts
                    ' it returns are read by index; the first part is written as is and the second
                    ' is turned into a digit.
                    Dim outItem As New CheckItem
                    Dim sOut = outItem.SetDataPrgmParameter(Params.PrgmData)
                    ' Only the text "On" becomes 1; any other second part, blank included, is sent
                    ' as 0.
                    If sOut(1) = "On" Then
                        sOut(1) = "1"
                    Else
                        sOut(1) = "0"
                    End If
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + " " + _
                        sOut(0) + " " + sOut(1)
                Case "OTP"
                    ' OTP reads the same two parts as OUT but sends the second one unchanged, with
                    ' no On/Off conversion.
                    Dim outItem As New CheckItem
                    Dim sOut = outItem.SetDataPrgmParameter(Params.PrgmData)
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + " " + _
                        sOut(0) + " " + sOut(1)
                Case "IJP"
                    Dim outItem As New CheckItem
                    ' IJP reads three parts from the parsed PrgmData, and the level part is
                    ' converted the way OUT converts On.
                    Dim sOut = outItem.SetDataPrgmParameter(Params.PrgmData)
                    'Replace Hi,Lo to 1,0
                    If sOut(1) = "Hi" Then
                        sOut(1) = "1"
                    Else
                        sOut(1) = "0"
                    End If
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + " " + _
                        sOut(2) + " " + "I" + sOut(0) + " " + "L" + sOut(1)
                Case "PJP"
                    Dim outItem As New CheckItem
                    Dim sOut = outItem.SetDataPrgmParameter(Params.PrgmData)
                    ' PJP writes the two parsed parts in reverse order, second before first, so
                    ' parts 7 and 12 give "PJP 12 7".
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + " " + _
                        sOut(1) + " " + sOut(0)
                Case "JMP", "JSR", "REP", "TIM", "SPD", "POS", "SSP", "CEN", "RNY", "WTP"
                    ' These steps pass PrgmData through unchanged as their single argument.
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + " " + _
                        Params.PrgmData
                Case "LNI", "CWI", "CCW"
                    ' Only the X axis adds a speed field; on Y the line ends with PrgmData, and
                    ' any other Axis1 matches neither branch and leaves the result empty.
                    If Params.Axis1 = "X" Then
                        commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + " " + _
                            Params.PrgmData + " S" + Params.PrgmSpeed
                    ElseIf Params.Axis1 = "Y" Then
                        commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + " " + _
                            Params.PrgmData
                    End If
                Case "HOM", "HMB"
                    ' Homing steps take only an end-point field, for example "... HOM E1".
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.PrgmLabel + " " + Params.PrgmJumpLabel + " " + Params.PrgmRowNo + " " + Params.Command + _
                        " E" + Params.PrgmEndP
            End Select
        Catch ex As Exception
            ' Throw rethrows the same exception with its stack intact; the Finally block still
            ' runs, but the caller receives the exception and no string.
            Throw
        Finally
            ' Assigning to the function name here sets the return value on every normal exit,
            ' including each Exit Function in the Try block, so an early exit returns whatever
            ' commandString holds at that moment.
            CreateCommandProgram = commandString
        End Try
    End Function
    ''' <summary>
    ''' Builds one configuration line for MOD, PRM, HOM, DS, SP, PAR SET and PAR GET after a chain
    ''' of guard checks, and any failed check leaves the result empty. Mode, Axis1 and Command form
    ''' the line, with the parameter number joined directly to the command name rather than
    ''' separated by a space.
    ''' </summary>
    Private Function CreateCommandConfiguration(Params As SharedEnum.CommandValues) As String Implements ICreateCommandConfiguration.CreateCommandConfiguration
        Dim commandString As String = ""
        Try

            ' PAR SET needs only a command name. Every other command, PAR GET included, must carry
            ' a non-empty NoParam1 and Values to pass, even though PAR GET does not write them.
            If Not Params.Command = "PAR SET" Then
                If Params.Command = "" OrElse Params.NoParam1 = "" OrElse Params.Values = "" Then
                    Exit Function
                End If
            Else
                If Params.Command = "" Then
                    Exit Function
                End If
            End If
            ' DS and SP also need NoParam2, which they place between the command name and
            ' NoParam1.
            If (Params.Command = "DS" Or Params.Command = "SP") And Params.NoParam2 = "" Then
                Exit Function
            End If
            ' This list of accepted names turns any other command into an empty result before the
            ' Select is reached.
            If Not (Params.Command = "MOD" Or Params.Command = "SP" Or Params.Command = "PRM" Or Params.Command = "HOM" Or Params.Command = "DS" Or Params.Command = "PAR SET" Or Params.Command = "PAR GET") Then
                Exit Function
            End If


            Select Case Params.Command
                Case "PAR SET"
                    ' Only the value COMP is forwarded, giving "PAR SET X COMP"; any other Values
                    ' yields just "PAR SET X".
                    If Params.Values = "COMP" Then
                        commandString = Params.Command + " " + Params.Axis1 + " " + Params.Values
                    Else
                        commandString = Params.Command + " " + Params.Axis1
                    End If
                Case "PAR GET"
                    ' PAR GET writes only the command and axis, such as "PAR GET X", although the
                    ' guards above still required NoParam1 and Values.
                    commandString = Params.Command + " " + Params.Axis1
                Case "MOD", "PRM", "HOM"
                    ' With Mode m, Axis1 X, NoParam1 3 and Values 20, a MOD line reads "m X MOD3
                    ' 20".
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.Command + Params.NoParam1 + " " + Params.Values
                Case "DS", "SP"
                    ' NoParam2 comes before NoParam1 with no separators, so DS with NoParam2 A,
                    ' NoParam1 2 and Values 500 gives "m X DSA2 500".
                    commandString = Params.Mode + " " + Params.Axis1 + " " + Params.Command + Params.NoParam2 + Params.NoParam1 + " " + Params.Values
            End Select
        Catch ex As Exception
            Throw
        Finally
            ' This runs on every exit, so each guard's Exit Function above returns "".
            CreateCommandConfiguration = commandString
        End Try
    End Function


    ''' <summary>
    ''' Builds one direct command for up to two axes, pairing Axis1 with NoParam1 and Axis2 with
    ''' NoParam2. Each command family first checks which of the four fields may or must be set, then
    ''' appends the axes. When both axes are present the second follows a comma, and when only Axis2
    ''' is present it follows a space. Families that accept just one side, such as OUT, ROT and SSP,
    ''' write the present axis after a space. A failed check or an unmatched command gives "".
    ''' </summary>
    Public Function CreateCommandCommunication(Params As SharedEnum.CommandValues) As String Implements ICreateCommandCommunication.CreateCommandCommunication

        Dim commandString As String = ""
        Try
            Select Case Params.Command
                Case "PRG", "CNT", "SPD", "SAP", "SLP", "SRP", "SPG", "RLP", "RRP", "CPG"
                    ' Rejects a request with all four fields blank.
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    ' Because And binds tighter than Or, this rejects an Axis1 without NoParam1
                    ' and a NoParam1 without Axis1, so each side is either a full pair or absent.
                    If Params.Axis1 = "" And Not Params.NoParam1 = "" Or (Not Params.Axis1 = "" And Params.NoParam1 = "") Then
                        Exit Function
                    End If
                    ' The same pairing rule for Axis2 and NoParam2; together with the checks
                    ' above, at least one complete pair remains.
                    If Params.Axis2 = "" And Not Params.NoParam2 = "" Or (Not Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    ' Pairs join as "PRG X 10" for X alone, "PRG X 10,Y 20" for both, and "PRG Y
                    ' 20" for Y alone. An axis with a blank NoParam is rejected above.
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " " + Params.NoParam2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2
                    End If
                Case "ABA", "ICA"
                    ' ABA and ICA make no checks. With both axes blank the result is just the
                    ' command name, and a blank NoParam still leaves its separating space, as in
                    ' "ABA X ".
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " " + Params.NoParam2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2
                    End If
                Case "ABS", "INC"
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        ' Speed and timer are shared by both axes, while the end point comes from
                        ' PrgmEndP for the first axis and PrgmEndP2 for the second; X 100 and Y
                        ' 200 with speed 50, timer 0 and end points 1 and 2 give "ABS X 100 S50 T0
                        ' E1,Y 200 S50 T0 E2".
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1 + " S" + Params.PrgmSpeed + " T" + Params.PrgmTimer + " E" + Params.PrgmEndP
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " " + Params.NoParam2 + " S" + Params.PrgmSpeed + " T" + Params.PrgmTimer + " E" + Params.PrgmEndP2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2 + " S" + Params.PrgmSpeed + " T" + Params.PrgmTimer + " E" + Params.PrgmEndP2
                    End If
                Case "PSP", "EDP", "PRS", "RSP"
                    ' At least one axis is required.
                    If Params.Axis1 = "" And Params.Axis2 = "" Then
                        Exit Function
                    End If
                    ' The NoParam values are not written, but setting both of them still rejects
                    ' the request.
                    If Not Params.NoParam1 = "" And Not Params.NoParam2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString = commandString + " " + Params.Axis1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "HOM"
                    ' HOM makes no checks. It writes each axis with its own end point, as in "HOM
                    ' X E1,Y E2", and returns only "HOM" when both axes are blank.
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " E" + Params.PrgmEndP
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " E" + Params.PrgmEndP2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " E" + Params.PrgmEndP2
                    End If
                Case "SST"
                    ' SST names the axes only, such as "SST X,Y"; no timer is sent.
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "IST"
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        ' Both axes share the single PrgmTimer value, so a two-axis request reads
                        ' "IST X T5,Y T5".
                        commandString += " " + Params.Axis1 + " T" + Params.PrgmTimer
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " T" + Params.PrgmTimer
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " T" + Params.PrgmTimer
                    End If
                Case "OUT"
                    ' Rejects all four fields blank.
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    ' OUT addresses one side only: a request with both axes set, or with both
                    ' NoParams set, is rejected.
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Or Not Params.NoParam1 = "" And Not Params.NoParam2 = "" Then
                        Exit Function
                    End If
                    ' A crossed pair, Axis1 with NoParam2 or NoParam1 with Axis2, is also
                    ' rejected, so only one side's fields remain; a lone NoParam with no axis
                    ' still passes but writes just "OUT".
                    If Not Params.Axis1 = "" And Not Params.NoParam2 = "" Or Not Params.NoParam1 = "" And Not Params.Axis2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    ' At most one of these two branches can run after the checks, so a space
                    ' rather than a comma precedes the axis, as in "OUT Y 1".
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                    If Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2
                    End If
                Case "ROT", "RDR"
                    ' Passes only when exactly one axis is set; both blank or both set return "".
                    If Params.Axis1 = "" AndAlso String.IsNullOrEmpty(Params.Axis1) AndAlso Params.Axis2 = "" AndAlso String.IsNullOrEmpty(Params.Axis2) OrElse Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1
                    End If
                    If Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "SSP", "ISP"
                    ' SSP and ISP use the same one-side checks as OUT.
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Or Not Params.NoParam1 = "" And Not Params.NoParam2 = "" Then
                        Exit Function
                    End If
                    If Not Params.Axis1 = "" And Not Params.NoParam2 = "" Or Not Params.NoParam1 = "" And Not Params.Axis2 = "" Then
                        Exit Function
                    End If
                    ' The remaining side is written after a space, as "SSP X 300" or "SSP Y 300".
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                    If Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2
                    End If
                Case "RPE", "PST"
                    ' Here RPE and PST follow the PSP rules, needing an axis and rejecting two
                    ' NoParams, and they join two axes with a comma; SendCreateCommand handles the
                    ' same commands with the one-side OUT checks instead.
                    If Params.Axis1 = "" And Params.Axis2 = "" Then
                        Exit Function
                    End If
                    If Not Params.NoParam1 = "" And Not Params.NoParam2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString = commandString + " " + Params.Axis1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "RIN", "RER", "RVR", "RST"
                    ' These commands take no arguments: if any of the four fields is set the
                    ' request is rejected, otherwise the command name alone is sent.
                    If Not Params.Axis1 = "" Or Not Params.NoParam1 = "" Or (Not Params.Axis2 = "" Or Not Params.NoParam2 = "") Then
                        Exit Function
                    Else
                        commandString = Params.Command
                    End If
                Case "HOF", "HON"
                    ' Axis1 is required for HOF and HON, while Axis2 is optional and follows a
                    ' comma, as in "HON X,Y".
                    If Params.Axis1 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "PRG GET", "PAR GET", "PRG ACK", "PAR ACK"
                    ' Axis1 is written even when blank, which leaves a trailing space; NoParam1 is
                    ' added only when set, as in "PAR ACK X 2".
                    If Params.NoParam1 = "" Then
                        commandString = Params.Command + " " + Params.Axis1
                    Else
                        commandString = Params.Command + " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                Case "PRG SET", "PAR GET"
                    ' PRG SET is formatted like PRG GET, with NoParam1 as the optional last field.
                    If Params.NoParam1 = "" Then
                        commandString = Params.Command + " " + Params.Axis1
                    Else
                        commandString = Params.Command + " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                Case "PRG STA", "PRG STT"
                    ' PRG STA and PRG STT apply the same pairing checks as PRG, so each axis must
                    ' come with its NoParam.
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    If Params.Axis1 = "" And Not Params.NoParam1 = "" Or (Not Params.Axis1 = "" And Params.NoParam1 = "") Then
                        Exit Function
                    End If
                    If Params.Axis2 = "" And Not Params.NoParam2 = "" Or (Not Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " " + Params.NoParam2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2
                    End If
                Case "PSE"
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    If Params.Axis1 = "" And Not Params.NoParam1 = "" Or (Not Params.Axis1 = "" And Params.NoParam1 = "") Then
                        Exit Function
                    End If
                    If Params.Axis2 = "" And Not Params.NoParam2 = "" Or (Not Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        ' PSE tags each NoParam with L and no space, so X 3 and Y 4 give "PSE X
                        ' L3,Y L4".
                        commandString += " " + Params.Axis1 + " L" + Params.NoParam1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " L" + Params.NoParam2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " L" + Params.NoParam2
                    End If
                Case "PSP", "EDP", "PRS"
                    If Params.Axis1 = "" And Params.Axis2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString = commandString + " " + Params.Axis1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "TSM"
                    ' TSM sends its only argument, NoParam1, which must be non-empty, as in "TSM
                    ' 5".
                    If Params.NoParam1 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    commandString = commandString + " " + Params.NoParam1
            End Select
        Catch ex As Exception
            Throw
        Finally
            ' Runs on every exit, so each rejection above comes back as "".
            CreateCommandCommunication = commandString
        End Try
    End Function
    ''' <summary>
    ''' Builds direct commands with the same families, checks and layouts as
    ''' CreateCommandCommunication. It belongs to none of the implemented interfaces, so callers
    ''' reach it only through a CreateCommand reference. It differs only in the RPE and PST case,
    ''' which here takes exactly one side and writes its axis after a space.
    ''' </summary>
    Function SendCreateCommand(Params As SharedEnum.CommandValues) As String
        ' Stays "" for any command without a Case and for every early exit below.
        Dim commandString As String = ""
        Try
            Select Case Params.Command
                Case "PRG", "CNT", "SPD", "SAP", "SLP", "SRP", "SPG", "RLP", "RRP", "CPG"
                    ' The same four-field checks as the communication builder apply here: all
                    ' blank fails, and each axis must come with its NoParam.
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    If Params.Axis1 = "" And Not Params.NoParam1 = "" Or (Not Params.Axis1 = "" And Params.NoParam1 = "") Then
                        Exit Function
                    End If
                    If Params.Axis2 = "" And Not Params.NoParam2 = "" Or (Not Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        ' Axis2 alone reaches the last branch, giving "CPG Y 3", while both axes
                        ' give "CPG X 1,Y 3".
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " " + Params.NoParam2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2
                    End If
                Case "ABA", "ICA"
                    ' No checks are made here, so blank axes produce just "ICA".
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " " + Params.NoParam2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2
                    End If
                Case "ABS", "INC"
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        ' A request with only Axis2 uses PrgmEndP2, not PrgmEndP, so Y 30 with
                        ' speed 10, timer 0 and end point 2 gives "INC Y 30 S10 T0 E2".
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1 + " S" + Params.PrgmSpeed + " T" + Params.PrgmTimer + " E" + Params.PrgmEndP
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " " + Params.NoParam2 + " S" + Params.PrgmSpeed + " T" + Params.PrgmTimer + " E" + Params.PrgmEndP2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2 + " S" + Params.PrgmSpeed + " T" + Params.PrgmTimer + " E" + Params.PrgmEndP2
                    End If
                Case "PSP", "EDP", "PRS", "RSP"
                    ' Needs an axis, and rejects the request when both NoParams are set even
                    ' though neither is written.
                    If Params.Axis1 = "" And Params.Axis2 = "" Then
                        Exit Function
                    End If
                    If Not Params.NoParam1 = "" And Not Params.NoParam2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString = commandString + " " + Params.Axis1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "HOM"
                    ' Axis2 alone writes "HOM Y E" followed by PrgmEndP2.
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " E" + Params.PrgmEndP
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " E" + Params.PrgmEndP2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " E" + Params.PrgmEndP2
                    End If
                Case "SST"
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "IST"
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        ' One PrgmTimer value serves both axes.
                        commandString += " " + Params.Axis1 + " T" + Params.PrgmTimer
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " T" + Params.PrgmTimer
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " T" + Params.PrgmTimer
                    End If
                Case "OUT"
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    ' OUT accepts one side only; both axes, both NoParams or a crossed pair are
                    ' rejected by these checks.
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Or Not Params.NoParam1 = "" And Not Params.NoParam2 = "" Then
                        Exit Function
                    End If
                    If Not Params.Axis1 = "" And Not Params.NoParam2 = "" Or Not Params.NoParam1 = "" And Not Params.Axis2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                    If Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2
                    End If
                Case "ROT", "RDR"
                    ' Passes only when exactly one axis is set.
                    If Params.Axis1 = "" AndAlso String.IsNullOrEmpty(Params.Axis1) AndAlso Params.Axis2 = "" AndAlso String.IsNullOrEmpty(Params.Axis2) OrElse Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1
                    End If
                    If Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "SSP", "ISP"
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Or Not Params.NoParam1 = "" And Not Params.NoParam2 = "" Then
                        Exit Function
                    End If
                    If Not Params.Axis1 = "" And Not Params.NoParam2 = "" Or Not Params.NoParam1 = "" And Not Params.Axis2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                    If Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2
                    End If
                Case "RPE", "PST"
                    ' Unlike CreateCommandCommunication, RPE and PST here go through the one-side
                    ' checks: all blank, both axes, both NoParams or a crossed pair return "".
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Or Not Params.NoParam1 = "" And Not Params.NoParam2 = "" Then
                        Exit Function
                    End If
                    If Not Params.Axis1 = "" And Not Params.NoParam2 = "" Or Not Params.NoParam1 = "" And Not Params.Axis2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    ' Only one axis can survive the checks, so it follows a single space, as in
                    ' "RPE X"; NoParam values are not written.
                    If Not Params.Axis1 = "" Then
                        commandString = commandString + " " + Params.Axis1
                    End If
                    If Not Params.Axis2 = "" Then
                        commandString = commandString + " " + Params.Axis2
                    End If
                Case "RIN", "RER", "RVR", "RST"
                    ' Any set field rejects these no-argument commands; otherwise only the name is
                    ' sent.
                    If Not Params.Axis1 = "" Or Not Params.NoParam1 = "" Or (Not Params.Axis2 = "" Or Not Params.NoParam2 = "") Then
                        Exit Function
                    Else
                        commandString = Params.Command
                    End If
                Case "HOF", "HON"
                    ' Axis1 is required, and Axis2 can only follow it after a comma.
                    If Params.Axis1 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "PRG GET", "PAR GET", "PRG ACK", "PAR ACK"
                    ' A blank Axis1 still leaves a trailing space after the command name.
                    If Params.NoParam1 = "" Then
                        commandString = Params.Command + " " + Params.Axis1
                    Else
                        commandString = Params.Command + " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                Case "PRG SET", "PAR GET"
                    If Params.NoParam1 = "" Then
                        commandString = Params.Command + " " + Params.Axis1
                    Else
                        commandString = Params.Command + " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                Case "PRG STA", "PRG STT"
                    ' PRG STA and PRG STT need each axis paired with its NoParam, as for PRG.
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    If Params.Axis1 = "" And Not Params.NoParam1 = "" Or (Not Params.Axis1 = "" And Params.NoParam1 = "") Then
                        Exit Function
                    End If
                    If Params.Axis2 = "" And Not Params.NoParam2 = "" Or (Not Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString += " " + Params.Axis1 + " " + Params.NoParam1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " " + Params.NoParam2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " " + Params.NoParam2
                    End If
                Case "PSE"
                    If Params.Axis1 = "" And Params.NoParam1 = "" And (Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    If Params.Axis1 = "" And Not Params.NoParam1 = "" Or (Not Params.Axis1 = "" And Params.NoParam1 = "") Then
                        Exit Function
                    End If
                    If Params.Axis2 = "" And Not Params.NoParam2 = "" Or (Not Params.Axis2 = "" And Params.NoParam2 = "") Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        ' Each NoParam is tagged with L, so Y 6 alone gives "PSE Y L6".
                        commandString += " " + Params.Axis1 + " L" + Params.NoParam1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2 + " L" + Params.NoParam2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2 + " L" + Params.NoParam2
                    End If
                Case "PSP", "EDP", "PRS"
                    If Params.Axis1 = "" And Params.Axis2 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    If Not Params.Axis1 = "" Then
                        commandString = commandString + " " + Params.Axis1
                    End If
                    If Not Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += "," + Params.Axis2
                    End If
                    If Params.Axis1 = "" And Not Params.Axis2 = "" Then
                        commandString += " " + Params.Axis2
                    End If
                Case "TSM"
                    ' TSM is rejected without NoParam1 and otherwise sends it as the only
                    ' argument.
                    If Params.NoParam1 = "" Then
                        Exit Function
                    End If
                    commandString = Params.Command
                    commandString = commandString + " " + Params.NoParam1
            End Select
        Catch ex As Exception
            ' Rethrows the original exception; the caller gets no string when building fails.
            Throw
        Finally
            ' Sets the return value on every exit, so the early exits above return "".
            SendCreateCommand = commandString
        End Try
    End Function
End Class
