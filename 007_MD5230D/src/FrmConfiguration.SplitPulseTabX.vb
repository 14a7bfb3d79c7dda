' Handles focus, keystroke and validation events for the split-length, pulse-width and count text
' boxes of speed tables 1 to 4, grouped by area and table, each box wired to its own handlers
' through a Handles clause. For each box the events arrive in WinForms order: GotFocus sets the
' box up, KeyPress filters characters, Validating checks the text, and Validated formats it again
' once the check has passed. Each box uses one key-code string in both its SetInputGuide and
' InputCheck calls: the table number, then 0 for split length, 1 for pulse width and 2 for count
' (table 3 pulse width gives "SP31"). The X and Y boxes of the same table and field share that
' code. The helper methods are called in the same order in every handler, and any exception only
' writes a console line.
Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

#Region "ボタン制御処理"

#Region "エリア1"

#Region "スピードテーブル1"

#Region "Xカウント"

    ''' <summary>
    ''' Xカウントテキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseCountX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1PulseCountX.GotFocus

        ' The three calls run in a fixed order inside one Try, so if SetTextBoxGotFocus throws,
        ' neither the guide nor the focus formatting is applied and only the console line below is
        ' written.
        Try
            Call SetTextBoxGotFocus(TxtSpd1PulseCountX)
            ' "SP12" is the same code this box passes to InputCheck when it is validated, so the
            ' guide and the check stay paired. The second argument is String.Empty in every call
            ' in this file.
            Call SetInputGuide("SP12", String.Empty)
            ' Formatting in Gotfocus mode runs after the guide is set; the matching Lostfocus call
            ' is made from the Validated handler.
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd1PulseCountX)

        Catch ex As Exception

            ' The log line joins the exception message and the running handler's name from
            ' reflection, e.g. "<message>::TxtSpd1PulseCountX_GotFocus", so the failing event can
            ' be found from the console alone.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseCountX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd1PulseCountX.KeyPress

        Try
            ' When CheckKeyPress returns True, setting Handled stops the TextBox from inserting
            ' the typed character. When it returns False, the key reaches the box unchanged.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            ' If CheckKeyPress throws, Handled is never set, so the character is still inserted
            ' and only the console line records the failure.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseCountX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1PulseCountX.TextChanged

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseCountX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1PulseCountX.Validated

        ' WinForms raises Validated only when Validating was not cancelled, so this Lostfocus
        ' formatting runs on text that InputCheck accepted or that was never checked.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1PulseCountX)

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseCountX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd1PulseCountX.Validating

        ' Receives InputCheck's result. Zero is the only value that lets focus leave the box.
        Dim ret As Integer

        Try


            ' When the form's active control has CausesValidation set to False, the handler
            ' returns without checking and e.Cancel stays False, so focus moves on and the
            ' unchecked text reaches Validated. If ActiveControl is Nothing, reading the property
            ' throws, the catch logs it, and the text is likewise accepted.
            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If


            ' The raw Text is checked against code "SP12" with the literal "X". Any nonzero result
            ' rejects it: for example ret = 1 sets Cancel, and ret = 0 lets focus leave.
            ret = InputCheck("SP12", TxtSpd1PulseCountX.Text, "X")
            If ret <> 0 Then
                ' A cancelled Validating keeps focus in this box and suppresses its Validated
                ' event, so the Lostfocus formatting is not applied to rejected text.
                e.Cancel = True
            End If

        Catch ex As Exception
            ' An exception here leaves e.Cancel False, so a failing check never traps focus in the
            ' box.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#End Region

#Region "スピードテーブル2"

#Region "Xスプリット長"

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2SplitLengthX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2SplitLengthX.GotFocus

        ' Same three-step focus setup as the table 1 count box, applied to the table 2 X
        ' split-length box.
        Try
            Call SetTextBoxGotFocus(TxtSpd2SplitLengthX)
            ' Code "SP20" is table 2, field 0 (split length). It must match the code in this box's
            ' InputCheck call.
            Call SetInputGuide("SP20", String.Empty)
            ' Gotfocus-mode formatting happens last, after the guide for "SP20" has been set.
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd2SplitLengthX)
        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2SplitLengthX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd2SplitLengthX.KeyPress

        Try
            ' A True result from CheckKeyPress discards the keystroke before it reaches the
            ' TextBox text.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2SplitLengthX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2SplitLengthX.TextChanged

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2SplitLengthX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2SplitLengthX.Validated

        ' Runs only after a successful or skipped Validating, restoring the Lostfocus format of
        ' the split-length text.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2SplitLengthX)

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2SplitLengthX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd2SplitLengthX.Validating

        Dim ret As Integer

        Try


            ' Skips the check whenever the active control does not cause validation, so the text
            ' passes through unchecked.
            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' Checked with the same "SP20" code used for the input guide at focus time.
            ret = InputCheck("SP20", TxtSpd2SplitLengthX.Text, "X")
            If ret <> 0 Then
                ' Keeps the user in the split-length box until InputCheck returns zero.
                e.Cancel = True
            End If

        Catch ex As Exception
            ' A thrown check is only logged; e.Cancel stays False and the user can leave the box.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "Xパルス幅"

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseWidthX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseWidthX.GotFocus

        ' Any exception in one of these calls skips the remaining setup steps for this pulse-width
        ' box.
        Try
            Call SetTextBoxGotFocus(TxtSpd2PulseWidthX)
            ' "SP21" is table 2, field 1 (pulse width), paired with the InputCheck call in this
            ' box's Validating handler.
            Call SetInputGuide("SP21", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd2PulseWidthX)
        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseWidthX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd2PulseWidthX.KeyPress

        Try
            ' Suppresses the character when CheckKeyPress reports True; otherwise the keystroke
            ' goes through.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseWidthX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseWidthX.TextChanged

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseWidthX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseWidthX.Validated

        ' Reached only when Validating did not cancel, so formatting is never applied to rejected
        ' pulse-width text.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2PulseWidthX)

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseWidthX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd2PulseWidthX.Validating

        Dim ret As Integer

        Try


            ' A focus move to a control with CausesValidation False bypasses InputCheck entirely.
            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' Nonzero from InputCheck for "SP21" cancels, for example 1 keeps focus here. Zero
            ' lets Validated run.
            ret = InputCheck("SP21", TxtSpd2PulseWidthX.Text, "X")
            If ret <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            ' The method name in the log is this handler's own name, taken from reflection.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "Xカウント"

    ''' <summary>
    ''' Xカウントテキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseCountX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseCountX.GotFocus

        Try
            Call SetTextBoxGotFocus(TxtSpd2PulseCountX)
            ' "SP22" is table 2, field 2 (count). The Validating handler below checks with the
            ' same code.
            Call SetInputGuide("SP22", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd2PulseCountX)
        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseCountX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd2PulseCountX.KeyPress

        Try
            ' Handled = True is how the form rejects a key. There is no other filtering in this
            ' handler.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseCountX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseCountX.TextChanged

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseCountX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseCountX.Validated

        ' Lostfocus formatting of the table 2 count runs only for text that passed or skipped
        ' validation.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2PulseCountX)

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseCountX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd2PulseCountX.Validating

        Dim ret As Integer

        Try


            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' Any nonzero value rejects the count: ret = 0 accepts it, and any other value keeps
            ' focus in the box.
            ret = InputCheck("SP22", TxtSpd2PulseCountX.Text, "X")
            If ret <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            ' An exception does not cancel, so focus is released even though no check completed.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#End Region

#Region "スピードテーブル3"

#Region "Xスプリット長"

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3SplitLengthX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3SplitLengthX.GotFocus

        Try
            Call SetTextBoxGotFocus(TxtSpd3SplitLengthX)
            ' "SP30" is table 3, field 0, the same code this box passes to InputCheck.
            Call SetInputGuide("SP30", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd3SplitLengthX)
        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3SplitLengthX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd3SplitLengthX.KeyPress

        Try
            ' The Boolean from CheckKeyPress decides whether the typed character is dropped.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3SplitLengthX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3SplitLengthX.TextChanged

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3SplitLengthX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3SplitLengthX.Validated

        ' Skipped by WinForms whenever the preceding Validating set e.Cancel.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3SplitLengthX)

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3SplitLengthX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd3SplitLengthX.Validating

        Dim ret As Integer

        Try


            ' Leaving toward a control whose CausesValidation is False accepts whatever text is in
            ' the box.
            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' Split-length text for table 3 is checked with "SP30". Changing the code here without
            ' changing the guide call would pair the wrong guide and check.
            ret = InputCheck("SP30", TxtSpd3SplitLengthX.Text, "X")
            If ret <> 0 Then
                ' Holding focus here also means no Lostfocus formatting until the value is
                ' corrected.
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "Xパルス幅"

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3PulseWidthX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseWidthX.GotFocus

        Try
            Call SetTextBoxGotFocus(TxtSpd3PulseWidthX)
            ' "SP31" is table 3, field 1 (pulse width), shared with this box's InputCheck call.
            Call SetInputGuide("SP31", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd3PulseWidthX)
        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3PulseWidthX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd3PulseWidthX.KeyPress

        Try
            ' Setting Handled keeps the rejected character out of the pulse-width text.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3PulseWidthX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseWidthX.TextChanged

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3PulseWidthX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseWidthX.Validated

        ' Formatting is restored only after validation lets focus leave.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3PulseWidthX)

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3PulseWidthX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd3PulseWidthX.Validating

        Dim ret As Integer

        Try


            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' A zero result from InputCheck for "SP31" accepts the text; anything else cancels.
            ret = InputCheck("SP31", TxtSpd3PulseWidthX.Text, "X")
            If ret <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "Xカウント"

    ''' <summary>
    ''' Xカウントテキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3PulseCountX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseCountX.GotFocus

        Try
            Call SetTextBoxGotFocus(TxtSpd3PulseCountX)
            ' "SP32" is table 3, field 2 (count). The same code is used in this box's Validating
            ' handler.
            Call SetInputGuide("SP32", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd3PulseCountX)
        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3PulseCountX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd3PulseCountX.KeyPress

        Try
            ' Key filtering depends only on CheckKeyPress's return value; a thrown exception lets
            ' the key through.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3PulseCountX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseCountX.TextChanged

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3PulseCountX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd3PulseCountX.Validated

        ' Lostfocus formatting runs for the table 3 count only after a non-cancelled Validating.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd3PulseCountX)

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd3PulseCountX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd3PulseCountX.Validating

        Dim ret As Integer

        Try


            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' The count text is checked against "SP32"; a nonzero result keeps focus here.
            ret = InputCheck("SP32", TxtSpd3PulseCountX.Text, "X")
            If ret <> 0 Then
                ' Cancelling both keeps focus and skips the Validated formatting for this box.
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#End Region

#Region "スピードテーブル4"

#Region "Xスプリット長"

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4SplitLengthX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4SplitLengthX.GotFocus

        Try
            Call SetTextBoxGotFocus(TxtSpd4SplitLengthX)
            ' "SP40" is table 4, field 0 (split length), matching the InputCheck code below.
            Call SetInputGuide("SP40", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd4SplitLengthX)
        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4SplitLengthX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd4SplitLengthX.KeyPress

        Try
            ' Returns early from nothing: the keystroke is simply marked handled when
            ' CheckKeyPress says so.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4SplitLengthX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4SplitLengthX.TextChanged

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4SplitLengthX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4SplitLengthX.Validated

        ' Applies the Lostfocus format once the table 4 split length has passed or skipped
        ' validation.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4SplitLengthX)

    End Sub

    ''' <summary>
    ''' Xスプリット長テキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4SplitLengthX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd4SplitLengthX.Validating

        Dim ret As Integer

        Try


            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' Any nonzero InputCheck result for "SP40" blocks leaving the box.
            ret = InputCheck("SP40", TxtSpd4SplitLengthX.Text, "X")
            If ret <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "Xパルス幅"

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4PulseWidthX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseWidthX.GotFocus

        Try
            Call SetTextBoxGotFocus(TxtSpd4PulseWidthX)
            ' "SP41" is table 4, field 1 (pulse width), the same code used for its InputCheck.
            Call SetInputGuide("SP41", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd4PulseWidthX)

        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4PulseWidthX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd4PulseWidthX.KeyPress

        Try
            ' A True result discards the typed character. False keeps the default TextBox
            ' handling.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4PulseWidthX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseWidthX.TextChanged

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4PulseWidthX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseWidthX.Validated

        ' As in the other boxes, this formatting only runs after a non-cancelled Validating.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4PulseWidthX)    '非フォーマット処理

    End Sub

    ''' <summary>
    ''' Xパルス幅テキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4PulseWidthX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd4PulseWidthX.Validating

        Dim ret As Integer

        Try


            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' Pulse-width text for table 4 is accepted only when InputCheck returns zero.
            ret = InputCheck("SP41", TxtSpd4PulseWidthX.Text, "X")
            If ret <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "Xカウント"

    ''' <summary>
    ''' Xカウントテキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4PulseCountX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseCountX.GotFocus

        Try
            Call SetTextBoxGotFocus(TxtSpd4PulseCountX)
            ' "SP42" is table 4, field 2 (count), paired with this box's InputCheck code.
            Call SetInputGuide("SP42", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd4PulseCountX)

        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4PulseCountX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd4PulseCountX.KeyPress

        Try
            ' Marks the keystroke handled so the TextBox ignores it when CheckKeyPress returns
            ' True.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4PulseCountX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseCountX.TextChanged

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4PulseCountX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd4PulseCountX.Validated

        ' Runs only when focus was allowed to leave the table 4 count box.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd4PulseCountX)

    End Sub

    ''' <summary>
    ''' Xカウントテキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd4PulseCountX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd4PulseCountX.Validating

        Dim ret As Integer

        Try


            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' A nonzero result for "SP42" cancels, keeping focus until the count is accepted.
            ret = InputCheck("SP42", TxtSpd4PulseCountX.Text, "X")
            If ret <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#End Region

#End Region

#End Region

#Region "エリア2"

#Region "スピードテーブル1"

#Region "Yスプリット長"

    ''' <summary>
    ''' Yスプリット長テキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1SplitLengthY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1SplitLengthY.GotFocus

        Try
            Call SetTextBoxGotFocus(TxtSpd1SplitLengthY)
            ' The Y split-length box of table 1 uses "SP10", the table 1 field 0 code.
            Call SetInputGuide("SP10", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd1SplitLengthY)
        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Yスプリット長テキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1SplitLengthY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd1SplitLengthY.KeyPress

        Try
            ' Same key filter as the X boxes: Handled = True drops the character.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Yスプリット長テキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1SplitLengthY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1SplitLengthY.TextChanged

    End Sub

    ''' <summary>
    ''' Yスプリット長テキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1SplitLengthY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1SplitLengthY.Validated

        ' WinForms calls this only when the Y split-length Validating was not cancelled.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1SplitLengthY)

    End Sub

    ''' <summary>
    ''' Yスプリット長テキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1SplitLengthY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd1SplitLengthY.Validating

        Dim ret As Integer

        Try


            ' A target control with CausesValidation False lets the Y value through without a
            ' check.
            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' Checked with "SP10", the code given to SetInputGuide when this box got focus; a
            ' nonzero result cancels.
            ret = InputCheck("SP10", TxtSpd1SplitLengthY.Text, "X")
            If ret <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "Yパルス幅"

    ''' <summary>
    ''' Yパルス幅テキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseWidthY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1PulseWidthY.GotFocus

        Try
            Call SetTextBoxGotFocus(TxtSpd1PulseWidthY)
            ' "SP11" is table 1, field 1 (pulse width), reused in this box's InputCheck call.
            Call SetInputGuide("SP11", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd1PulseWidthY)

        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Yパルス幅テキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseWidthY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd1PulseWidthY.KeyPress

        Try
            ' Rejects the key by setting Handled whenever CheckKeyPress returns True.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Yパルス幅テキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseWidthY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1PulseWidthY.TextChanged

    End Sub

    ''' <summary>
    ''' Yパルス幅テキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseWidthY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1PulseWidthY.Validated

        ' Only reached after Validating accepted or skipped the Y pulse-width value.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1PulseWidthY)    '非フォーマット処理

    End Sub

    ''' <summary>
    ''' Yパルス幅テキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseWidthY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd1PulseWidthY.Validating

        Dim ret As Integer

        Try


            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' Zero from InputCheck for "SP11" accepts; any other value keeps focus here.
            ret = InputCheck("SP11", TxtSpd1PulseWidthY.Text, "X")
            If ret <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "Yカウント"

    ''' <summary>
    ''' Yカウントテキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseCountY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1PulseCountY.GotFocus
        Try
            Call SetTextBoxGotFocus(TxtSpd1PulseCountY)
            ' "SP12" is the code the table 1 X count box also uses, so both count boxes share the
            ' same guide and check.
            Call SetInputGuide("SP12", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd1PulseCountY)

        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Yカウントテキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseCountY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd1PulseCountY.KeyPress

        Try
            ' The Y count box filters keys exactly as its X counterpart does.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Yカウントテキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseCountY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1PulseCountY.TextChanged

    End Sub

    ''' <summary>
    ''' Yカウントテキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseCountY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd1PulseCountY.Validated

        ' Applied only after a non-cancelled Validating for the Y count.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd1PulseCountY)  '非フォーマット処理

    End Sub

    ''' <summary>
    ''' Yカウントテキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd1PulseCountY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd1PulseCountY.Validating

        Dim ret As Integer

        Try


            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' The Y count is checked with "SP12", like the X count; nonzero keeps focus in this
            ' box.
            ret = InputCheck("SP12", TxtSpd1PulseCountY.Text, "X")
            If ret <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#End Region

#Region "スピードテーブル2"

#Region "Yスプリット長"

    ''' <summary>
    ''' Yスプリット長テキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2SplitLengthY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2SplitLengthY.GotFocus

        Try
            Call SetTextBoxGotFocus(TxtSpd2SplitLengthY)
            ' "SP20" here is the same code as the table 2 X split-length box, keeping both split
            ' lengths of that table under one rule.
            Call SetInputGuide("SP20", String.Empty)
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd2SplitLengthY)

        Catch ex As Exception

            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    ''' <summary>
    ''' Yスプリット長テキストボックス(0)KeyPressイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2SplitLengthY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSpd2SplitLengthY.KeyPress

        Try
            ' The keystroke is dropped only when CheckKeyPress returns True.
            If CheckKeyPress(e) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Yスプリット長テキストボックス(0)TextChangedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2SplitLengthY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2SplitLengthY.TextChanged

    End Sub

    ''' <summary>
    ''' Yスプリット長テキストボックス(0)Validatedイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2SplitLengthY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2SplitLengthY.Validated

        ' Runs once Validating lets focus leave the table 2 Y split-length box.
        Call SetTextBoxFormat(FocusMode.Lostfocus, TxtSpd2SplitLengthY)  '非フォーマット処理

    End Sub

    ''' <summary>
    ''' Yスプリット長テキストボックス(0)Validatingイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2SplitLengthY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSpd2SplitLengthY.Validating

        Dim ret As Integer

        Try


            ' When the active control does not cause validation, the Y split length is left
            ' unchecked.
            If (ActiveControl.CausesValidation = False) Then
                Exit Sub
            End If

            ' "SP20" matches the guide code set at focus time; a nonzero ret cancels leaving the
            ' box.
            ret = InputCheck("SP20", TxtSpd2SplitLengthY.Text, "X")
            If ret <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "Yパルス幅"

    ''' <summary>
    ''' Yパルス幅テキストボックス(0)GotFocusイベントプロシージャ
    ''' </summary>
    Private Sub TxtSpd2PulseWidthY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpd2PulseWidthY.GotFocus

        ' If SetTextBoxGotFocus throws, the guide and focus formatting for this box are skipped.
        Try
            Call SetTextBoxGotFocus(TxtSpd2PulseWidthY)
            ' "SP21" is shared with the table 2 X pulse-width box, so both pulse widths of table 2
            ' show the same guide.
            Call SetInputGuide("SP21", String.Empty)
            ' Gotfocus-mode formatting is applied last, after the guide.
            Call SetTextBoxFormat(FocusMode.Gotfocus, TxtSpd2PulseWidthY)

        Catch ex As Exception

            ' The failure is only written to the console with this handler's name; focus handling
            ' continues normally.
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

#End Region

#End Region

#End Region

End Class
