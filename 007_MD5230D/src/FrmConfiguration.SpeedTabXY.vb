' Handles keyboard and focus events for the speed-setting text boxes of a configuration form. It
' also decides which of each set's four boxes (start speed, drive speed, acceleration time,
' deceleration time) the user may edit. When a box gains focus, its handler reads the set's mode
' combo item, applies focus styling and an input-guide code, shows the image for that mode,
' re-runs the set's enable routine, and then applies the focused format. Key presses are screened
' through CheckKeyPress, and Validated applies the unfocused format, so formatting is switched on
' entry and again on exit. The enable routines turn the combo Id into an enumSpeedMode value and
' enable or disable each box of the set to match it.
Imports System.ComponentModel

Partial Public Class FrmConfiguration
    Inherits Form

#Region "Textbox Events"


#Region "DSD3"

    ''' <summary>
    ''' Key filter for the set 3 X acceleration box. A True result from CheckKeyPress means the key
    ''' is rejected. A False result leaves the event untouched, so the character is inserted
    ''' normally.
    ''' </summary>
    Private Sub TxtDsd3AccelerationTimeX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd3AccelerationTimeX.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                ' Marking the event handled is what stops the character from reaching the text
                ' box. Without it, the key would be typed no matter what CheckKeyPress decided.
                e.Handled = True
                Exit Sub
            End If

        Catch ex As Exception
            ' An exception from CheckKeyPress is only written to the console, tagged with the
            ' running handler's name taken from reflection. Handled stays False in that case, so
            ' the key is accepted.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' Left empty. Nothing is checked while text changes: keys are filtered on KeyPress, and
    ''' formatting happens only when focus arrives or leaves.
    ''' </summary>
    Private Sub TxtDsd3AccelerationTimeX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd3AccelerationTimeX.TextChanged

    End Sub
    ''' <summary>
    ''' Validated fires only after Validating finishes without cancelling. The Validating handler
    ''' below never sets e.Cancel, so leaving this box normally reaches this unfocused formatting.
    ''' </summary>
    Private Sub TxtDsd3AccelerationTimeX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd3AccelerationTimeX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3AccelerationTimeX)
    End Sub
    ''' <summary>
    ''' Empty. Because e.Cancel is never set, this handler never keeps focus in the box, whatever
    ''' text it holds.
    ''' </summary>
    Private Sub TxtDsd3AccelerationTimeX_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd3AccelerationTimeX.Validating

    End Sub
#End Region

#Region "DSD3 TX"
    ''' <summary>
    ''' Focus handler for the set 3 X deceleration box. The order of steps is styling, guide, mode
    ''' image, enable refresh, then the focused format.
    ''' </summary>
    Private Sub TxtDsd3DecelerationTimeX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd3DecelerationTimeX.GotFocus
        Try
            ' DirectCast requires the selected item to be a MyComboBoxItem. With no selection,
            ' mcbi is Nothing, and mcbi.Id below throws after the styling and guide calls have
            ' already run. The Catch then skips the enable refresh and the focused format.
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd3ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd3DecelerationTimeX)
            ' Guide codes are built from the set number followed by the field position. Set 3's
            ' fourth field, deceleration, therefore uses DS34. The second argument is empty for
            ' every box in this file.
            SetInputGuide("DS34", "")
            ShowSpeedModeImage(mcbi.Id)
            ' Re-running the enable routine on every focus keeps the four boxes in line with the
            ' mode currently selected, even if the combo changed after the last refresh.
            ' SetSpeed3XEnable enables this box only for e_Trapezoid3.
            Call SetSpeed3XEnable()
            ' The focused format comes after the enable refresh. This is the Gotfocus half of the
            ' pair that the Validated handler closes with Lostfocus.
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd3DecelerationTimeX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same key filter as the other boxes. A True result from CheckKeyPress drops the key; an
    ''' exception is logged to the console and the key passes through.
    ''' </summary>
    Private Sub TxtDsd3DecelerationTimeX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd3DecelerationTimeX.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            ' The logged text is the exception message, then "::", then the handler name, which is
            ' the only trace left of a failed check.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Empty. Deceleration input is not parsed or range-checked in this file.
    ''' </summary>
    Private Sub TxtDsd3DecelerationTimeX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd3DecelerationTimeX.TextChanged

    End Sub
    ''' <summary>
    ''' Unfocused format for set 3 deceleration. It runs once validation passes, and the empty
    ''' Validating handler never stops it.
    ''' </summary>
    Private Sub TxtDsd3DecelerationTimeX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd3DecelerationTimeX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd3DecelerationTimeX)
    End Sub
    Private Sub TxtDsd3DecelerationTimeX_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd3DecelerationTimeX.Validating

    End Sub
#End Region
#Region "DSD4 X"

    ''' <summary>
    ''' Focus handler for the set 4 X start speed box. SetSpeed4XEnable enables this box only for
    ''' e_Trapezoid2, e_Curve2 and e_Trapezoid3. In constant-speed, e_Trapezoid1 or e_Curve1 mode,
    ''' the box is passed to SetTextBoxDisable right after it gains focus.
    ''' </summary>
    Private Sub TxtDsd4StartSpeedX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd4StartSpeedX.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd4ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd4StartSpeedX)
            ' DS41 is set 4, first field (start speed).
            SetInputGuide("DS41", "")
            ' The Id goes in exactly as the combo item holds it, without the minus-one shift that
            ' the enable routines apply before choosing an enumSpeedMode member.
            ShowSpeedModeImage(mcbi.Id)
            ' Must run before the focused format so that the format is applied to a box whose
            ' enabled state already matches the current mode.
            Call SetSpeed4XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd4StartSpeedX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Rejects any key that CheckKeyPress flags, using the same Handled mechanism as the other
    ''' boxes.
    ''' </summary>
    Private Sub TxtDsd4StartSpeedX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd4StartSpeedX.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd4StartSpeedX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd4StartSpeedX.TextChanged

    End Sub
    ''' <summary>
    ''' Applies the unfocused format when focus leaves the start speed box after validation.
    ''' </summary>
    Private Sub TxtDsd4StartSpeedX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd4StartSpeedX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4StartSpeedX)
    End Sub
    Private Sub TxtDsd4StartSpeedX_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd4StartSpeedX.Validating

    End Sub
#End Region
#Region "DSD4 TX"
    ''' <summary>
    ''' Focus handler for the set 4 X drive speed box. Every case in SetSpeed4XEnable enables the
    ''' drive speed box, so it stays editable for any mode Id that maps to a listed enumSpeedMode
    ''' member.
    ''' </summary>
    Private Sub TxtDsd4DriveSpeedX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd4DriveSpeedX.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd4ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd4DriveSpeedX)
            ' DS42 is set 4, second field (drive speed).
            SetInputGuide("DS42", "")
            ShowSpeedModeImage(mcbi.Id)
            ' Refreshing here can still disable the set's other three boxes, depending on the
            ' mode, while this box keeps focus.
            Call SetSpeed4XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd4DriveSpeedX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Key filter for drive speed. It behaves the same as for the other fields, because the
    ''' decision rests entirely with CheckKeyPress.
    ''' </summary>
    Private Sub TxtDsd4DriveSpeedX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd4DriveSpeedX.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd4DriveSpeedX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd4DriveSpeedX.TextChanged

    End Sub
    ''' <summary>
    ''' Unfocused format for drive speed, reached once validation completes.
    ''' </summary>
    Private Sub TxtDsd4DriveSpeedX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd4DriveSpeedX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4DriveSpeedX)
    End Sub
    Private Sub TxtDsd4DriveSpeedX_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd4DriveSpeedX.Validating

    End Sub
#End Region
#Region " DSD4 X"
    ''' <summary>
    ''' Focus handler for the set 4 X acceleration time box. SetSpeed4XEnable enables this box for
    ''' every listed mode except e_ConstantSpeed.
    ''' </summary>
    Private Sub TxtDsd4AccelerationTimeX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd4AccelerationTimeX.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd4ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd4AccelerationTimeX)
            ' DS43 is set 4, third field (acceleration time).
            SetInputGuide("DS43", "")
            ShowSpeedModeImage(mcbi.Id)
            ' In constant-speed mode, this call disables the very box that has just received
            ' focus.
            Call SetSpeed4XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd4AccelerationTimeX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Key filter for acceleration time. A key that CheckKeyPress flags is swallowed before it
    ''' reaches the box.
    ''' </summary>
    Private Sub TxtDsd4AccelerationTimeX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd4AccelerationTimeX.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub TxtDsd4AccelerationTimeX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd4AccelerationTimeX.TextChanged

    End Sub
    ''' <summary>
    ''' Unfocused format for acceleration time after validation.
    ''' </summary>
    Private Sub TxtDsd4AccelerationTimeX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd4AccelerationTimeX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4AccelerationTimeX)
    End Sub
    Private Sub TxtDsd4AccelerationTimeX_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd4AccelerationTimeX.Validating

    End Sub
#End Region
#Region "DSD4 DecelerationTimeX"
    ''' <summary>
    ''' Focus handler for the set 4 X deceleration time box. Of all the modes, only e_Trapezoid3
    ''' enables this box in SetSpeed4XEnable, so in every other mode it is disabled as part of this
    ''' handler.
    ''' </summary>
    Private Sub TxtDsd4DecelerationTimeX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd4DecelerationTimeX.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd4ModeX.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd4DecelerationTimeX)
            ' DS44 is set 4, fourth field (deceleration time).
            SetInputGuide("DS44", "")
            ShowSpeedModeImage(mcbi.Id)
            ' Runs before the focused format, so the format is applied after the box's enabled
            ' state has been set for the current mode.
            Call SetSpeed4XEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd4DecelerationTimeX)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Key filter for deceleration time. CheckKeyPress alone decides whether the key is dropped.
    ''' </summary>
    Private Sub TxtDsd4DecelerationTimeX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd4DecelerationTimeX.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub TxtDsd4DecelerationTimeX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd4DecelerationTimeX.TextChanged

    End Sub
    ''' <summary>
    ''' Unfocused format for deceleration time, applied after validation.
    ''' </summary>
    Private Sub TxtDsd4DecelerationTimeX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd4DecelerationTimeX.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd4DecelerationTimeX)
    End Sub
    Private Sub TxtDsd4DecelerationTimeX_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd4DecelerationTimeX.Validating

    End Sub
#End Region


#End Region
#Region "コンボボックスSubroutin"

#Region "Speed1 X"
    ''' <summary>
    ''' Sets which of set 1's X boxes accept input, based on CmbDsd1ModeX. The modes form a ladder.
    ''' Constant speed enables drive speed only. e_Trapezoid1 and e_Curve1 add acceleration time.
    ''' e_Trapezoid2 and e_Curve2 add start speed. e_Trapezoid3 adds deceleration time. Each step
    ''' keeps the previous step's boxes.
    ''' </summary>
    Private Sub SetSpeed1XEnable()
        Try
            ' With no selection, mcbi is Nothing and the next line throws. A non-numeric Id makes
            ' Short.Parse throw. Either way the empty Catch absorbs it, so the four boxes keep
            ' their earlier enabled state and nothing is logged, unlike in the focus handlers.
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd1ModeX.SelectedItem, MyComboBoxItem)
            Dim modeX As Short = Short.Parse(mcbi.Id)
            ' The combo Id is one higher than the enumSpeedMode value it selects, so Id "1" picks the
            ' member with value 0 and Id "4" the member with value 3. An Id that maps to no listed
            ' member falls through every Case and leaves all four fields as they were.
            Select Case CType((modeX - 1), enumSpeedMode)
                ' Every case sets all four boxes explicitly, so the result never depends on the
                ' previous state. A new mode added here must also set each box.
                Case enumSpeedMode.e_ConstantSpeed
                    SetTextBoxDisable(TxtDsd1StartSpeedX)
                    SetTextBoxEnable(TxtDsd1DriveSpeedX)
                    SetTextBoxDisable(TxtDsd1AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd1DecelerationTimeX)
                    Exit Select
                ' The trapezoid and curve variants at this level share one branch, so switching
                ' between them leaves the enabled boxes unchanged.
                Case enumSpeedMode.e_Trapezoid1, enumSpeedMode.e_Curve1
                    SetTextBoxDisable(TxtDsd1StartSpeedX)
                    SetTextBoxEnable(TxtDsd1DriveSpeedX)
                    SetTextBoxEnable(TxtDsd1AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd1DecelerationTimeX)
                    Exit Select
                ' The first level at which start speed becomes editable. Deceleration time still
                ' stays off.
                Case enumSpeedMode.e_Trapezoid2, enumSpeedMode.e_Curve2
                    SetTextBoxEnable(TxtDsd1StartSpeedX)
                    SetTextBoxEnable(TxtDsd1DriveSpeedX)
                    SetTextBoxEnable(TxtDsd1AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd1DecelerationTimeX)
                    Exit Select
                ' The only branch that enables deceleration time. This is why each deceleration
                ' box is disabled in every other mode.
                Case enumSpeedMode.e_Trapezoid3
                    SetTextBoxEnable(TxtDsd1StartSpeedX)
                    SetTextBoxEnable(TxtDsd1DriveSpeedX)
                    SetTextBoxEnable(TxtDsd1AccelerationTimeX)
                    SetTextBoxEnable(TxtDsd1DecelerationTimeX)
                    Exit Select
            End Select
        Catch e As Exception
        End Try
    End Sub
#End Region
#Region "Speed2 X"
    ''' <summary>
    ''' Same mode ladder as SetSpeed1XEnable, applied to set 2's X boxes and read from CmbDsd2ModeX.
    ''' </summary>
    Private Sub SetSpeed2XEnable()
        Try
            ' A missing selection or a non-numeric Id throws here or on the next line. The silent
            ' Catch below then leaves set 2's boxes as they were.
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd2ModeX.SelectedItem, MyComboBoxItem)
            Dim modeX As Short = Short.Parse(mcbi.Id)
            ' Id minus 1 selects the enumSpeedMode member, as in SetSpeed1XEnable.
            Select Case CType((modeX - 1), enumSpeedMode)
                Case enumSpeedMode.e_ConstantSpeed
                    SetTextBoxDisable(TxtDsd2StartSpeedX)
                    SetTextBoxEnable(TxtDsd2DriveSpeedX)
                    SetTextBoxDisable(TxtDsd2AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd2DecelerationTimeX)
                    Exit Select
                Case enumSpeedMode.e_Trapezoid1, enumSpeedMode.e_Curve1
                    SetTextBoxDisable(TxtDsd2StartSpeedX)
                    SetTextBoxEnable(TxtDsd2DriveSpeedX)
                    SetTextBoxEnable(TxtDsd2AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd2DecelerationTimeX)
                    Exit Select
                Case enumSpeedMode.e_Trapezoid2, enumSpeedMode.e_Curve2
                    SetTextBoxEnable(TxtDsd2StartSpeedX)
                    SetTextBoxEnable(TxtDsd2DriveSpeedX)
                    SetTextBoxEnable(TxtDsd2AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd2DecelerationTimeX)
                    Exit Select
                Case enumSpeedMode.e_Trapezoid3
                    SetTextBoxEnable(TxtDsd2StartSpeedX)
                    SetTextBoxEnable(TxtDsd2DriveSpeedX)
                    SetTextBoxEnable(TxtDsd2AccelerationTimeX)
                    SetTextBoxEnable(TxtDsd2DecelerationTimeX)
                    Exit Select
            End Select
        Catch e As Exception
        End Try

    End Sub
#End Region
#Region "Speed3 X"
    ''' <summary>
    ''' Same mode ladder for set 3's X boxes, read from CmbDsd3ModeX. This is the routine that the
    ''' set 3 deceleration focus handler calls.
    ''' </summary>
    Private Sub SetSpeed3XEnable()
        Try
            ' Same failure path as the other enable routines: the empty Catch means a bad or
            ' missing selection changes nothing.
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd3ModeX.SelectedItem, MyComboBoxItem)
            Dim modeX As Short = Short.Parse(mcbi.Id)
            ' Id minus 1 selects the enumSpeedMode member, as in SetSpeed1XEnable.
            Select Case CType((modeX - 1), enumSpeedMode)
                Case enumSpeedMode.e_ConstantSpeed
                    SetTextBoxDisable(TxtDsd3StartSpeedX)
                    SetTextBoxEnable(TxtDsd3DriveSpeedX)
                    SetTextBoxDisable(TxtDsd3AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd3DecelerationTimeX)
                    Exit Select
                Case enumSpeedMode.e_Trapezoid1, enumSpeedMode.e_Curve1
                    SetTextBoxDisable(TxtDsd3StartSpeedX)
                    SetTextBoxEnable(TxtDsd3DriveSpeedX)
                    SetTextBoxEnable(TxtDsd3AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd3DecelerationTimeX)
                    Exit Select
                Case enumSpeedMode.e_Trapezoid2, enumSpeedMode.e_Curve2
                    SetTextBoxEnable(TxtDsd3StartSpeedX)
                    SetTextBoxEnable(TxtDsd3DriveSpeedX)
                    SetTextBoxEnable(TxtDsd3AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd3DecelerationTimeX)
                    Exit Select
                Case enumSpeedMode.e_Trapezoid3
                    SetTextBoxEnable(TxtDsd3StartSpeedX)
                    SetTextBoxEnable(TxtDsd3DriveSpeedX)
                    SetTextBoxEnable(TxtDsd3AccelerationTimeX)
                    SetTextBoxEnable(TxtDsd3DecelerationTimeX)
                    Exit Select
            End Select
        Catch e As Exception
        End Try

    End Sub
#End Region

#Region "Speed4 X"
    ''' <summary>
    ''' Same mode ladder for set 4's X boxes, read from CmbDsd4ModeX. It is called from all four set
    ''' 4 X focus handlers.
    ''' </summary>
    Private Sub SetSpeed4XEnable()
        Try
            ' If CmbDsd4ModeX has no selection, the routine exits through the empty Catch with the
            ' boxes untouched.
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd4ModeX.SelectedItem, MyComboBoxItem)
            Dim modeX As Short = Short.Parse(mcbi.Id)
            ' Id minus 1 selects the enumSpeedMode member, as in SetSpeed1XEnable.
            Select Case CType((modeX - 1), enumSpeedMode)
                Case enumSpeedMode.e_ConstantSpeed
                    SetTextBoxDisable(TxtDsd4StartSpeedX)
                    SetTextBoxEnable(TxtDsd4DriveSpeedX)
                    SetTextBoxDisable(TxtDsd4AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd4DecelerationTimeX)
                    Exit Select
                Case enumSpeedMode.e_Trapezoid1, enumSpeedMode.e_Curve1
                    SetTextBoxDisable(TxtDsd4StartSpeedX)
                    SetTextBoxEnable(TxtDsd4DriveSpeedX)
                    SetTextBoxEnable(TxtDsd4AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd4DecelerationTimeX)
                    Exit Select
                Case enumSpeedMode.e_Trapezoid2, enumSpeedMode.e_Curve2
                    SetTextBoxEnable(TxtDsd4StartSpeedX)
                    SetTextBoxEnable(TxtDsd4DriveSpeedX)
                    SetTextBoxEnable(TxtDsd4AccelerationTimeX)
                    SetTextBoxDisable(TxtDsd4DecelerationTimeX)
                    Exit Select
                Case enumSpeedMode.e_Trapezoid3
                    SetTextBoxEnable(TxtDsd4StartSpeedX)
                    SetTextBoxEnable(TxtDsd4DriveSpeedX)
                    SetTextBoxEnable(TxtDsd4AccelerationTimeX)
                    SetTextBoxEnable(TxtDsd4DecelerationTimeX)
                    Exit Select
            End Select
        Catch e As Exception
        End Try

    End Sub
#End Region
#End Region
#Region "Y"

    ''' <summary>
    ''' Focus handler for the set 1 Y start speed box. It reads CmbDsd1ModeY rather than the X
    ''' combo, so the mode image and enable refresh follow the Y mode.
    ''' </summary>
    Private Sub TxtDsd1StartSpeedY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd1StartSpeedY.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd1ModeY.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd1StartSpeedY)
            ' The guide code carries no axis letter. This Y box uses DS11, the set-and-field code
            ' for set 1, first field.
            SetInputGuide("DS11", "")
            ShowSpeedModeImage(mcbi.Id)
            ' SetSpeed1YEnable refreshes the Y boxes of set 1 before the focused format, in the
            ' same order as the X handlers.
            Call SetSpeed1YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd1StartSpeedY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Key filter for set 1 Y start speed. It works like the X boxes: a True result from
    ''' CheckKeyPress drops the key.
    ''' </summary>
    Private Sub TxtDsd1StartSpeedY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd1StartSpeedY.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd1StartSpeedY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd1StartSpeedY.TextChanged

    End Sub
    ''' <summary>
    ''' Unfocused format for set 1 Y start speed, applied after validation.
    ''' </summary>
    Private Sub TxtDsd1StartSpeedY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd1StartSpeedY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1StartSpeedY)
    End Sub
    ''' <summary>
    ''' Empty Validating handler, so this box never blocks focus from leaving.
    ''' </summary>
    Private Sub TxtDsd1StartSpeedY_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd1StartSpeedY.Validating
    End Sub


    ''' <summary>
    ''' Focus handler for set 1 Y drive speed. It follows the same step order and uses the Y mode
    ''' combo.
    ''' </summary>
    Private Sub TxtDsd1DriveSpeedY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd1DriveSpeedY.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd1ModeY.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd1DriveSpeedY)
            ' DS12 is set 1, second field. The code is the same whichever axis the box belongs to.
            SetInputGuide("DS12", "")
            ShowSpeedModeImage(mcbi.Id)
            Call SetSpeed1YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd1DriveSpeedY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub TxtDsd1DriveSpeedY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd1DriveSpeedY.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TxtDsd1DriveSpeedY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd1DriveSpeedY.TextChanged

    End Sub
    Private Sub TxtDsd1DriveSpeedY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd1DriveSpeedY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1DriveSpeedY)
    End Sub
    Private Sub TxtDsd1DriveSpeedY_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd1DriveSpeedY.Validating

    End Sub


    ''' <summary>
    ''' Focus handler for set 1 Y acceleration time.
    ''' </summary>
    Private Sub TxtDsd1AccelerationTimeY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd1AccelerationTimeY.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd1ModeY.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd1AccelerationTimeY)
            ' DS13 is set 1, third field.
            SetInputGuide("DS13", "")
            ShowSpeedModeImage(mcbi.Id)
            ' Refreshes the set 1 Y enable state from CmbDsd1ModeY, which may switch this box off
            ' while it has focus.
            Call SetSpeed1YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd1AccelerationTimeY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub TxtDsd1AccelerationTimeY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd1AccelerationTimeY.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd1AccelerationTimeY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd1AccelerationTimeY.TextChanged

    End Sub
    Private Sub TxtDsd1AccelerationTimeY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd1AccelerationTimeY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1AccelerationTimeY)
    End Sub
    Private Sub TxtDsd1AccelerationTimeY_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd1AccelerationTimeY.Validating
    End Sub

    ''' <summary>
    ''' Focus handler for set 1 Y deceleration time.
    ''' </summary>
    Private Sub TxtDsd1DecelerationTimeY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd1DecelerationTimeY.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd1ModeY.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd1DecelerationTimeY)
            ' DS14 is set 1, fourth field.
            SetInputGuide("DS14", "")
            ShowSpeedModeImage(mcbi.Id)
            Call SetSpeed1YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd1DecelerationTimeY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub TxtDsd1DecelerationTimeY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd1DecelerationTimeY.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd1DecelerationTimeY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd1DecelerationTimeY.TextChanged

    End Sub
    ''' <summary>
    ''' Unfocused format for set 1 Y deceleration time, applied after validation.
    ''' </summary>
    Private Sub TxtDsd1DecelerationTimeY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd1DecelerationTimeY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd1DecelerationTimeY)
    End Sub
    Private Sub TxtDsd1DecelerationTimeY_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd1DecelerationTimeY.Validating

    End Sub

#End Region
#Region "Textbox-speed2"
#Region "Start Speed 2 Y"
    ''' <summary>
    ''' Focus handler for set 2 Y start speed. It reads CmbDsd2ModeY for the mode image and calls
    ''' SetSpeed2YEnable.
    ''' </summary>
    Private Sub TxtDsd2StartSpeedY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd2StartSpeedY.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd2ModeY.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd2StartSpeedY)
            ' DS21 is set 2, first field.
            SetInputGuide("DS21", "")
            ShowSpeedModeImage(mcbi.Id)
            Call SetSpeed2YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd2StartSpeedY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Key filter for set 2 Y start speed. Exceptions from CheckKeyPress are logged, and the key is
    ''' then let through.
    ''' </summary>
    Private Sub TxtDsd2StartSpeedY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd2StartSpeedY.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd2StartSpeedY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd2StartSpeedY.TextChanged

    End Sub
    Private Sub TxtDsd2StartSpeedY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd2StartSpeedY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2StartSpeedY)
    End Sub
    Private Sub TxtDsd2StartSpeedY_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd2StartSpeedY.Validating
    End Sub
#End Region
#Region "DRIVE SPEED2 Y"
    ''' <summary>
    ''' Focus handler for set 2 Y drive speed.
    ''' </summary>
    Private Sub TxtDsd2DriveSpeedY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd2DriveSpeedY.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd2ModeY.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd2DriveSpeedY)
            ' DS22 is set 2, second field.
            SetInputGuide("DS22", "")
            ShowSpeedModeImage(mcbi.Id)
            Call SetSpeed2YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd2DriveSpeedY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub TxtDsd2DriveSpeedY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd2DriveSpeedY.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd2DriveSpeedY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd2DriveSpeedY.TextChanged

    End Sub
    Private Sub TxtDsd2DriveSpeedY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd2DriveSpeedY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2DriveSpeedY)
    End Sub
    Private Sub TxtDsd2DriveSpeedY_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd2DriveSpeedY.Validating

    End Sub
#End Region

#Region "ACCELERATION TIME 2 Y"
    ''' <summary>
    ''' Focus handler for set 2 Y acceleration time.
    ''' </summary>
    Private Sub TxtDsd2AccelerationTimeY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd2AccelerationTimeY.GotFocus
        Try
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd2ModeY.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd2AccelerationTimeY)
            ' DS23 is set 2, third field.
            SetInputGuide("DS23", "")
            ShowSpeedModeImage(mcbi.Id)
            Call SetSpeed2YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd2AccelerationTimeY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub TxtDsd2AccelerationTimeY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDsd2AccelerationTimeY.KeyPress
        Try
            ' Chk KeyValue
            If CheckKeyPress(e) Then
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub TxtDsd2AccelerationTimeY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDsd2AccelerationTimeY.TextChanged
    End Sub
    Private Sub TxtDsd2AccelerationTimeY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd2AccelerationTimeY.Validated
        SetTextBoxFormat(FocusMode.Lostfocus, TxtDsd2AccelerationTimeY)
    End Sub
    Private Sub TxtDsd2AccelerationTimeY_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles TxtDsd2AccelerationTimeY.Validating
    End Sub

#End Region

#Region "Deceleration TIME 2 Y"
    ''' <summary>
    ''' Focus handler for set 2 Y deceleration time. It has the same step order as every other focus
    ''' handler in this file.
    ''' </summary>
    Private Sub TxtDsd2DecelerationTimeY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDsd2DecelerationTimeY.GotFocus
        Try

            ' With no selection in CmbDsd2ModeY, the Id access below fails after the styling and
            ' guide steps have run. The enable refresh and focused format are then skipped.
            Dim mcbi As MyComboBoxItem = DirectCast(CmbDsd2ModeY.SelectedItem, MyComboBoxItem)
            SetTextBoxGotFocus(TxtDsd2DecelerationTimeY)
            ' DS24 is set 2, fourth field.
            SetInputGuide("DS24", "")
            ShowSpeedModeImage(mcbi.Id)
            ' Refreshes set 2's Y boxes before the focused format is applied.
            Call SetSpeed2YEnable()
            SetTextBoxFormat(FocusMode.Gotfocus, TxtDsd2DecelerationTimeY)
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region
#End Region
End Class
