' Handles focus, keystroke and validation events for the Y-axis speed-table text boxes, and
' switches which of those boxes accept input according to the speed mode chosen in each entry's
' combo box. When a speed box gains focus, its handler passes the box to SetTextBoxGotFocus, shows
' an input guide code, shows the picture for the entry's current mode, reapplies that entry's
' enable table, and switches the text to its Gotfocus edit format. When focus leaves, Validated
' restores the Lostfocus display format. Every text box filters keystrokes through CheckKeyPress.
' The X-axis parameter boxes also run InputCheck in Validating and keep focus on a nonzero result.
' State is shared only through the controls: the selected MyComboBoxItem of each mode combo
' decides both the mode picture and which boxes are enabled.
Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses can attach to them. The Id of the MyComboBoxItem
    ''' selected in CmbDsd1ModeY is what SetSpeed1YEnable parses to decide which of the four entry-1
    ''' Y boxes are enabled.
    ''' </summary>
    Public WithEvents CmbDsd1ModeY As System.Windows.Forms.ComboBox
    Public WithEvents TxtDsd1StartSpeedY As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd1DriveSpeedY As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd1AccelerationTimeY As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd1DecelerationTimeY As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Entry 2 mirrors entry 1: SetSpeed2YEnable reads CmbDsd2ModeY and toggles these three boxes
    ''' together with TxtDsd2DecelerationTimeY.
    ''' </summary>
    Public WithEvents CmbDsd2ModeY As System.Windows.Forms.ComboBox
    Public WithEvents TxtDsd2StartSpeedY As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd2DriveSpeedY As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd2AccelerationTimeY As System.Windows.Forms.TextBox

    ''' <summary>
    ''' CheckKeyPress judges each keystroke, and setting e.Handled to True stops the character from
    ''' reaching the text box. If CheckKeyPress throws, the exception is only logged, Handled stays
    ''' False, and the key is typed normally.
    ''' </summary>
    Private Sub TxtDsd2DecelerationTimeY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd2DecelerationTimeY.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            ' Errors go to the console as the message, then '::', then the handler's own name, for
            ' example '...::TxtDsd2DecelerationTimeY_KeyPress'. They are not rethrown, so a
            ' failing check never escapes into the WinForms message loop.
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing, so typing into this box triggers no reformatting or cross-checking here; its
    ''' format changes only through the Validated handler below.
    ''' </summary>
    Private Sub TxtDsd2DecelerationTimeY_TextChanged(sender As Object, e As System.EventArgs) Handles TxtDsd2DecelerationTimeY.TextChanged
    End Sub

    ''' <summary>
    ''' Raised only when validation was not cancelled. This box's own Validating handler never sets
    ''' e.Cancel, so leaving the box always ends here and puts the value back into its Lostfocus
    ''' display format.
    ''' </summary>
    Private Sub TxtDsd2DecelerationTimeY_Validated(sender As Object, e As System.EventArgs) Handles TxtDsd2DecelerationTimeY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2DecelerationTimeY)
    End Sub

    ''' <summary>
    ''' No value check is made for this box when it loses focus, unlike the PRM boxes further down,
    ''' which call InputCheck and can keep focus.
    ''' </summary>
    Private Sub TxtDsd2DecelerationTimeY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtDsd2DecelerationTimeY.Validating
    End Sub


    ''' <summary>
    ''' The focus setup runs in a fixed order: register the box, show guide 'DS31', show the picture
    ''' for the entry-3 mode, refresh which entry-3 boxes are enabled, then switch to the Gotfocus
    ''' edit format. Item is Nothing when CmbDsd3ModeY has no selection. Item.Id then throws after
    ''' the guide is shown, and the enable refresh and edit format are skipped, leaving only a
    ''' console line.
    ''' </summary>
    Private Sub TxtDsd3StartSpeedY_GotFocus(sender As Object, e As System.EventArgs) Handles TxtDsd3StartSpeedY.GotFocus
        Try
            Dim Item As MyComboBoxItem = CmbDsd3ModeY.SelectedItem
            SetTextBoxGotFocus(TxtDsd3StartSpeedY)
            ' Guide codes are 'DS', then the entry number, then the field: 1 start speed, 2 drive
            ' speed, 3 acceleration time, 4 deceleration time. Entry 3, field 1 gives 'DS31'.
            SetInputGuide("DS31", "")
            ' CShort here and Short.Parse in SetSpeed3YEnable convert the same Id, so the picture
            ' and the enable state both follow one combo selection.
            ShowSpeedModeImage(CShort(Item.Id))
            ' Reapplied on every focus so the enable state tracks the mode currently selected.
            ' SetSpeed3YEnable leaves this start speed box enabled only for Trapezoid2, SCurve2
            ' and Trapezoid3.
            SetSpeed3YEnable()
            ' Converts the displayed value into its edit form. The matching Lostfocus call in
            ' Validated converts it back when the user leaves.
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd3StartSpeedY)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same key filter as every other box on this tab: a True result from CheckKeyPress discards
    ''' the character.
    ''' </summary>
    Private Sub TxtDsd3StartSpeedY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd3StartSpeedY.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd3StartSpeedY_TextChanged(sender As Object, e As System.EventArgs) Handles TxtDsd3StartSpeedY.TextChanged
    End Sub

    ''' <summary>
    ''' The counterpart of the Gotfocus formatting above. Once focus leaves and validation is not
    ''' cancelled, the edit text returns to the Lostfocus format.
    ''' </summary>
    Private Sub TxtDsd3StartSpeedY_Validated(sender As Object, e As System.EventArgs) Handles TxtDsd3StartSpeedY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3StartSpeedY)
    End Sub

    ''' <summary>
    ''' Empty, so any text accepted by CheckKeyPress is kept when focus moves on.
    ''' </summary>
    Private Sub TxtDsd3StartSpeedY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtDsd3StartSpeedY.Validating
    End Sub


    ''' <summary>
    ''' Same sequence as the start speed box, with guide 'DS32'. SetSpeed3YEnable enables the drive
    ''' speed box in every mode it lists, so this box stays editable whenever the Id matches one of
    ''' its cases.
    ''' </summary>
    Private Sub TxtDsd3DriveSpeedY_GotFocus(sender As Object, e As System.EventArgs) Handles TxtDsd3DriveSpeedY.GotFocus
        Try
            Dim Item As MyComboBoxItem = CmbDsd3ModeY.SelectedItem
            SetTextBoxGotFocus(TxtDsd3DriveSpeedY)
            SetInputGuide("DS32", "")
            ShowSpeedModeImage(CShort(Item.Id))
            SetSpeed3YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd3DriveSpeedY)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd3DriveSpeedY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd3DriveSpeedY.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd3DriveSpeedY_TextChanged(sender As Object, e As System.EventArgs) Handles TxtDsd3DriveSpeedY.TextChanged
    End Sub

    ''' <summary>
    ''' Restores the display format. No range check happens in between, because the Validating
    ''' handler below is empty.
    ''' </summary>
    Private Sub TxtDsd3DriveSpeedY_Validated(sender As Object, e As System.EventArgs) Handles TxtDsd3DriveSpeedY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3DriveSpeedY)
    End Sub

    Private Sub TxtDsd3DriveSpeedY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtDsd3DriveSpeedY.Validating
    End Sub


    ''' <summary>
    ''' Guide 'DS33'. SetSpeed3YEnable enables acceleration time in every listed mode except
    ''' Constant.
    ''' </summary>
    Private Sub TxtDsd3AccelerationTimeY_GotFocus(sender As Object, e As System.EventArgs) Handles TxtDsd3AccelerationTimeY.GotFocus
        Try
            Dim Item As MyComboBoxItem = CmbDsd3ModeY.SelectedItem
            SetTextBoxGotFocus(TxtDsd3AccelerationTimeY)
            SetInputGuide("DS33", "")
            ShowSpeedModeImage(CShort(Item.Id))
            SetSpeed3YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd3AccelerationTimeY)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd3AccelerationTimeY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd3AccelerationTimeY.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd3AccelerationTimeY_TextChanged(sender As Object, e As System.EventArgs) Handles TxtDsd3AccelerationTimeY.TextChanged
    End Sub

    Private Sub TxtDsd3AccelerationTimeY_Validated(sender As Object, e As System.EventArgs) Handles TxtDsd3AccelerationTimeY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3AccelerationTimeY)
    End Sub

    Private Sub TxtDsd3AccelerationTimeY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtDsd3AccelerationTimeY.Validating
    End Sub


    ''' <summary>
    ''' Guide 'DS34'. Deceleration time is enabled only for Trapezoid3, so under any other listed
    ''' mode, SetSpeed3YEnable disables the very box that is taking focus.
    ''' </summary>
    Private Sub TxtDsd3DecelerationTimeY_GotFocus(sender As Object, e As System.EventArgs) Handles TxtDsd3DecelerationTimeY.GotFocus
        Try
            Dim Item As MyComboBoxItem = CmbDsd3ModeY.SelectedItem
            SetTextBoxGotFocus(TxtDsd3DecelerationTimeY)
            SetInputGuide("DS34", "")
            ShowSpeedModeImage(CShort(Item.Id))
            SetSpeed3YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd3DecelerationTimeY)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd3DecelerationTimeY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd3DecelerationTimeY.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd3DecelerationTimeY_TextChanged(sender As Object, e As System.EventArgs) Handles TxtDsd3DecelerationTimeY.TextChanged
    End Sub

    Private Sub TxtDsd3DecelerationTimeY_Validated(sender As Object, e As System.EventArgs) Handles TxtDsd3DecelerationTimeY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3DecelerationTimeY)
    End Sub

    Private Sub TxtDsd3DecelerationTimeY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtDsd3DecelerationTimeY.Validating
    End Sub


    ''' <summary>
    ''' Entry 4 repeats the entry-3 handlers with CmbDsd4ModeY and SetSpeed4YEnable. This box is
    ''' field 1, so its guide is 'DS41'.
    ''' </summary>
    Private Sub TxtDsd4StartSpeedY_GotFocus(sender As Object, e As System.EventArgs) Handles TxtDsd4StartSpeedY.GotFocus
        Try
            Dim Item As MyComboBoxItem = CmbDsd4ModeY.SelectedItem
            SetTextBoxGotFocus(TxtDsd4StartSpeedY)
            SetInputGuide("DS41", "")
            ' If CmbDsd4ModeY has no selection, this line throws, and SetSpeed4YEnable and the
            ' edit format below are skipped for this focus.
            ShowSpeedModeImage(CShort(Item.Id))
            SetSpeed4YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd4StartSpeedY)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd4StartSpeedY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd4StartSpeedY.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd4StartSpeedY_TextChanged(sender As Object, e As System.EventArgs) Handles TxtDsd4StartSpeedY.TextChanged
    End Sub

    Private Sub TxtDsd4StartSpeedY_Validated(sender As Object, e As System.EventArgs) Handles TxtDsd4StartSpeedY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4StartSpeedY)
    End Sub

    Private Sub TxtDsd4StartSpeedY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtDsd4StartSpeedY.Validating
    End Sub


    ''' <summary>
    ''' Guide 'DS42'. Like the entry-3 drive speed, this box is enabled under every mode
    ''' SetSpeed4YEnable lists.
    ''' </summary>
    Private Sub TxtDsd4DriveSpeedY_GotFocus(sender As Object, e As System.EventArgs) Handles TxtDsd4DriveSpeedY.GotFocus
        Try
            Dim Item As MyComboBoxItem = CmbDsd4ModeY.SelectedItem
            SetTextBoxGotFocus(TxtDsd4DriveSpeedY)
            SetInputGuide("DS42", "")
            ShowSpeedModeImage(CShort(Item.Id))
            SetSpeed4YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd4DriveSpeedY)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd4DriveSpeedY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd4DriveSpeedY.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd4DriveSpeedY_TextChanged(sender As Object, e As System.EventArgs) Handles TxtDsd4DriveSpeedY.TextChanged
    End Sub

    Private Sub TxtDsd4DriveSpeedY_Validated(sender As Object, e As System.EventArgs) Handles TxtDsd4DriveSpeedY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4DriveSpeedY)
    End Sub

    Private Sub TxtDsd4DriveSpeedY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtDsd4DriveSpeedY.Validating
    End Sub


    ''' <summary>
    ''' Guide 'DS43'. This box is disabled only when entry 4 is set to Constant.
    ''' </summary>
    Private Sub TxtDsd4AccelerationTimeY_GotFocus(sender As Object, e As System.EventArgs) Handles TxtDsd4AccelerationTimeY.GotFocus
        Try
            Dim Item As MyComboBoxItem = CmbDsd4ModeY.SelectedItem
            SetTextBoxGotFocus(TxtDsd4AccelerationTimeY)
            SetInputGuide("DS43", "")
            ShowSpeedModeImage(CShort(Item.Id))
            SetSpeed4YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd4AccelerationTimeY)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd4AccelerationTimeY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd4AccelerationTimeY.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd4AccelerationTimeY_TextChanged(sender As Object, e As System.EventArgs) Handles TxtDsd4AccelerationTimeY.TextChanged
    End Sub

    Private Sub TxtDsd4AccelerationTimeY_Validated(sender As Object, e As System.EventArgs) Handles TxtDsd4AccelerationTimeY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4AccelerationTimeY)
    End Sub

    Private Sub TxtDsd4AccelerationTimeY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtDsd4AccelerationTimeY.Validating
    End Sub


    ''' <summary>
    ''' Guide 'DS44'. Only Trapezoid3 enables this box, which is the one field that separates
    ''' Trapezoid3 from Trapezoid2.
    ''' </summary>
    Private Sub TxtDsd4DecelerationTimeY_GotFocus(sender As Object, e As System.EventArgs) Handles TxtDsd4DecelerationTimeY.GotFocus
        Try
            Dim Item As MyComboBoxItem = CmbDsd4ModeY.SelectedItem
            SetTextBoxGotFocus(TxtDsd4DecelerationTimeY)
            SetInputGuide("DS44", "")
            ShowSpeedModeImage(CShort(Item.Id))
            SetSpeed4YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd4DecelerationTimeY)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd4DecelerationTimeY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd4DecelerationTimeY.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd4DecelerationTimeY_TextChanged(sender As Object, e As System.EventArgs) Handles TxtDsd4DecelerationTimeY.TextChanged
    End Sub

    Private Sub TxtDsd4DecelerationTimeY_Validated(sender As Object, e As System.EventArgs) Handles TxtDsd4DecelerationTimeY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4DecelerationTimeY)
    End Sub

    Private Sub TxtDsd4DecelerationTimeY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtDsd4DecelerationTimeY.Validating
    End Sub


    ''' <summary>
    ''' Maps the entry-1 mode to the set of Y boxes that accept input. Constant enables drive speed
    ''' only. Trapezoid1 and SCurve1 add acceleration time. Trapezoid2 and SCurve2 add start speed
    ''' as well. Trapezoid3 enables all four. For example, choosing SCurve1 enables drive speed and
    ''' acceleration time and disables start speed and deceleration time. An Id that matches no case
    ''' leaves every box as it was.
    ''' </summary>
    Private Sub SetSpeed1YEnable()
        Try
            Dim Item As MyComboBoxItem = CmbDsd1ModeY.SelectedItem
            ' Short.Parse needs an integer string within the Short range. Input such as 'abc' or
            ' '70000' throws before any box is touched, and the empty Catch then ends the method
            ' with no log, unlike the event handlers.
            Select Case Short.Parse(Item.Id)
                Case SharedEnum.SpeedMode.Constant
                    SetTextBoxDisable(TxtDsd1StartSpeedY)
                    SetTextBoxEnable(TxtDsd1DriveSpeedY)
                    SetTextBoxDisable(TxtDsd1AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd1DecelerationTimeY)
                ' Two modes share this branch, so Trapezoid1 and SCurve1 produce the same box set.
                ' Only the combo value and the mode picture differ.
                Case SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                    SetTextBoxDisable(TxtDsd1StartSpeedY)
                    SetTextBoxEnable(TxtDsd1DriveSpeedY)
                    SetTextBoxEnable(TxtDsd1AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd1DecelerationTimeY)
                ' Trapezoid2 and SCurve2 differ from the previous branch only by enabling start
                ' speed.
                Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.SCurve2
                    SetTextBoxEnable(TxtDsd1StartSpeedY)
                    SetTextBoxEnable(TxtDsd1DriveSpeedY)
                    SetTextBoxEnable(TxtDsd1AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd1DecelerationTimeY)
                ' This is the only branch that enables deceleration time.
                Case SharedEnum.SpeedMode.Trapezoid3
                    SetTextBoxEnable(TxtDsd1StartSpeedY)
                    SetTextBoxEnable(TxtDsd1DriveSpeedY)
                    SetTextBoxEnable(TxtDsd1AccelerationTimeY)
                    SetTextBoxEnable(TxtDsd1DecelerationTimeY)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same table as SetSpeed1YEnable, applied to the entry-2 boxes according to CmbDsd2ModeY. A
    ''' parse failure or a missing selection is swallowed without logging.
    ''' </summary>
    Private Sub SetSpeed2YEnable()
        Try
            Dim Item As MyComboBoxItem = CmbDsd2ModeY.SelectedItem
            Select Case Short.Parse(Item.Id)
                Case SharedEnum.SpeedMode.Constant
                    SetTextBoxDisable(TxtDsd2StartSpeedY)
                    SetTextBoxEnable(TxtDsd2DriveSpeedY)
                    SetTextBoxDisable(TxtDsd2AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd2DecelerationTimeY)
                Case SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                    SetTextBoxDisable(TxtDsd2StartSpeedY)
                    SetTextBoxEnable(TxtDsd2DriveSpeedY)
                    SetTextBoxEnable(TxtDsd2AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd2DecelerationTimeY)
                Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.SCurve2
                    SetTextBoxEnable(TxtDsd2StartSpeedY)
                    SetTextBoxEnable(TxtDsd2DriveSpeedY)
                    SetTextBoxEnable(TxtDsd2AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd2DecelerationTimeY)
                Case SharedEnum.SpeedMode.Trapezoid3
                    SetTextBoxEnable(TxtDsd2StartSpeedY)
                    SetTextBoxEnable(TxtDsd2DriveSpeedY)
                    SetTextBoxEnable(TxtDsd2AccelerationTimeY)
                    SetTextBoxEnable(TxtDsd2DecelerationTimeY)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Called from each entry-3 GotFocus handler, so this table is reapplied whenever any entry-3
    ''' box takes focus.
    ''' </summary>
    Private Sub SetSpeed3YEnable()
        Try
            Dim Item As MyComboBoxItem = CmbDsd3ModeY.SelectedItem
            Select Case Short.Parse(Item.Id)
                Case SharedEnum.SpeedMode.Constant
                    SetTextBoxDisable(TxtDsd3StartSpeedY)
                    SetTextBoxEnable(TxtDsd3DriveSpeedY)
                    SetTextBoxDisable(TxtDsd3AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd3DecelerationTimeY)
                Case SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                    SetTextBoxDisable(TxtDsd3StartSpeedY)
                    SetTextBoxEnable(TxtDsd3DriveSpeedY)
                    SetTextBoxEnable(TxtDsd3AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd3DecelerationTimeY)
                Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.SCurve2
                    SetTextBoxEnable(TxtDsd3StartSpeedY)
                    SetTextBoxEnable(TxtDsd3DriveSpeedY)
                    SetTextBoxEnable(TxtDsd3AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd3DecelerationTimeY)
                Case SharedEnum.SpeedMode.Trapezoid3
                    SetTextBoxEnable(TxtDsd3StartSpeedY)
                    SetTextBoxEnable(TxtDsd3DriveSpeedY)
                    SetTextBoxEnable(TxtDsd3AccelerationTimeY)
                    SetTextBoxEnable(TxtDsd3DecelerationTimeY)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Entry-4 copy of the table, called from each entry-4 GotFocus handler. Changing a mode's
    ''' field set means editing all four of these methods alike.
    ''' </summary>
    Private Sub SetSpeed4YEnable()
        Try
            Dim Item As MyComboBoxItem = CmbDsd4ModeY.SelectedItem
            Select Case Short.Parse(Item.Id)
                Case SharedEnum.SpeedMode.Constant
                    SetTextBoxDisable(TxtDsd4StartSpeedY)
                    SetTextBoxEnable(TxtDsd4DriveSpeedY)
                    SetTextBoxDisable(TxtDsd4AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd4DecelerationTimeY)
                Case SharedEnum.SpeedMode.Trapezoid1, SharedEnum.SpeedMode.SCurve1
                    SetTextBoxDisable(TxtDsd4StartSpeedY)
                    SetTextBoxEnable(TxtDsd4DriveSpeedY)
                    SetTextBoxEnable(TxtDsd4AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd4DecelerationTimeY)
                Case SharedEnum.SpeedMode.Trapezoid2, SharedEnum.SpeedMode.SCurve2
                    SetTextBoxEnable(TxtDsd4StartSpeedY)
                    SetTextBoxEnable(TxtDsd4DriveSpeedY)
                    SetTextBoxEnable(TxtDsd4AccelerationTimeY)
                    SetTextBoxDisable(TxtDsd4DecelerationTimeY)
                Case SharedEnum.SpeedMode.Trapezoid3
                    SetTextBoxEnable(TxtDsd4StartSpeedY)
                    SetTextBoxEnable(TxtDsd4DriveSpeedY)
                    SetTextBoxEnable(TxtDsd4AccelerationTimeY)
                    SetTextBoxEnable(TxtDsd4DecelerationTimeY)
            End Select
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The timer boxes have no speed mode, so focus setup is just registration, guide and edit
    ''' format. The empty second argument to SetInputGuide contrasts with the 'X' passed for the
    ''' home search offset.
    ''' </summary>
    Private Sub TxtPrmPostTimer1X_GotFocus(sender As Object, e As System.EventArgs) Handles TxtPrmPostTimer1X.GotFocus
        Try
            SetTextBoxGotFocus(TxtPrmPostTimer1X)
            SetInputGuide("PRM0", "")
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmPostTimer1X)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer1X_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmPostTimer1X.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer1X_Validated(sender As Object, e As System.EventArgs) Handles TxtPrmPostTimer1X.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPostTimer1X)
    End Sub

    ''' <summary>
    ''' This is the only kind of handler in this file that can block leaving a box. The check runs
    ''' before Validated, so rejected text never receives the Lostfocus format.
    ''' </summary>
    Private Sub TxtPrmPostTimer1X_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmPostTimer1X.Validating
        Try
            ' When the control held in Me.ActiveControl has CausesValidation set to False, the
            ' value is accepted without InputCheck, and Validated still follows. If ActiveControl
            ' is Nothing, the resulting exception is logged and e.Cancel stays False, so the text
            ' passes unchecked.
            If Me.ActiveControl.CausesValidation = False Then Exit Sub

            ' InputCheck receives the guide code, the raw text and the axis 'X'. Any result other
            ' than 0 sets e.Cancel, which keeps focus in the box. If InputCheck throws, e.Cancel
            ' stays False and the value is accepted.
            If Not InputCheck("PRM0", TxtPrmPostTimer1X.Text, "X") = 0 Then
                e.Cancel = True
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    ''' <summary>
    ''' Second timer box. It uses code 'PRM1' for both its guide and, in Validating, its InputCheck,
    ''' so the two must stay in step if the code changes.
    ''' </summary>
    Private Sub TxtPrmPostTimer2X_GotFocus(sender As Object, e As System.EventArgs) Handles TxtPrmPostTimer2X.GotFocus
        Try
            SetTextBoxGotFocus(TxtPrmPostTimer2X)
            SetInputGuide("PRM1", "")
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmPostTimer2X)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer2X_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmPostTimer2X.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer2X_Validated(sender As Object, e As System.EventArgs) Handles TxtPrmPostTimer2X.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPostTimer2X)
    End Sub

    Private Sub TxtPrmPostTimer2X_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmPostTimer2X.Validating
        Try
            If Me.ActiveControl.CausesValidation = False Then Exit Sub

            ' Any nonzero result from InputCheck cancels, so the user cannot leave
            ' TxtPrmPostTimer2X until the text passes or focus moves to a control that skips
            ' validation.
            If Not InputCheck("PRM1", TxtPrmPostTimer2X.Text, "X") = 0 Then
                e.Cancel = True
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    ''' <summary>
    ''' Third timer box, with code 'PRM2'. It follows the same register, guide, format sequence as
    ''' the other two.
    ''' </summary>
    Private Sub TxtPrmPostTimer3X_GotFocus(sender As Object, e As System.EventArgs) Handles TxtPrmPostTimer3X.GotFocus
        Try
            SetTextBoxGotFocus(TxtPrmPostTimer3X)
            SetInputGuide("PRM2", "")
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmPostTimer3X)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer3X_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrmPostTimer3X.KeyPress
        Try
            If CheckKeyPress(e) Then e.Handled = True

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtPrmPostTimer3X_Validated(sender As Object, e As System.EventArgs) Handles TxtPrmPostTimer3X.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtPrmPostTimer3X)
    End Sub

    Private Sub TxtPrmPostTimer3X_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPrmPostTimer3X.Validating
        Try
            If Me.ActiveControl.CausesValidation = False Then Exit Sub

            ' Same rule as the other timer boxes: 0 means accepted, and anything else holds focus
            ' here.
            If Not InputCheck("PRM2", TxtPrmPostTimer3X.Text, "X") = 0 Then
                e.Cancel = True
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    ''' <summary>
    ''' Builds an edit format for the home search offset from the X pulse scale numerator and
    ''' denominator boxes, then performs the usual focus setup with that format.
    ''' </summary>
    Private Sub TxtPrmHomeSearchOffsetX_GotFocus(sender As Object, e As System.EventArgs) Handles TxtPrmHomeSearchOffsetX.GotFocus

        ' Created outside the Try so that the Finally can dispose it on every path, including a
        ' parse failure.
        Dim Port As New ComPort
        Try
            ' Commas are stripped before Double.Parse, so '1,000' becomes 1000. A blank or
            ' non-numeric scale box throws FormatException, which is logged, and all three focus
            ' steps below are skipped.
            Dim Format As String = Port.GetDispPositionFormat( _
            Double.Parse(Replace(TxtPrmPulseScaleNumerationX.Text, ",", "")), _
            Double.Parse(Replace(TxtPrmPulseScaleDenominationX.Text, ",", "")))

            ' Runs only after the format has been computed, so the edit format always reflects the
            ' current numerator and denominator text.
            SetTextBoxGotFocus(TxtPrmHomeSearchOffsetX)
            SetInputGuide("PRM3", "X")
            ' Passes the computed format as a third argument, unlike the other boxes in this file,
            ' which use the two-argument form.
            SetTextBoxFormat(FocusMode.Gotfocus, TxtPrmHomeSearchOffsetX, Format)

        Catch ex As Exception
            System.Console.WriteLine(ex.Message + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            ' Disposes the ComPort created above whether formatting succeeded or not.
            Port.Dispose()
        End Try

    End Sub

End Class
