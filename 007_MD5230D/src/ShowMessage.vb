' Looks up message text by number through PoPUpJpnEngNameTable, then either shows it in an OK-only
' MessageBox titled gApplicationNameShort or returns it as a string with caller values added.
' ShowMessageBox and GetMessage use GetPopUpMsg, while GetMessageEventError uses
' GetPopUpMsg_NoneMsgNo; the last two format text in the same way. The class implements
' IDisposable but releases nothing, so it can be used in a Using block or simply left alone.
#Region "Imports"

Imports ButtonEx.Controls
#End Region

Public Class ShowMessage
    Implements IDisposable

#Region "IDisposable Support"
    ''' <summary>
    ''' Set on the first Dispose call so that later calls do nothing further.
    ''' </summary>
    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The disposing branch is empty because the class holds no resources; the only effect is
        ' setting the flag below.
        If Not Me.disposedValue Then
            If disposing Then
            End If

        End If
        Me.disposedValue = True
    End Sub

    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(disposing As Boolean) に記述します。
        Dispose(True)
        ' Tells the garbage collector not to run a finalizer for this object once Dispose has been
        ' called.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    '''メッセージボックス表示
    ''' </summary>
    ''' <param name="Id">Message No</param>
    Public Sub ShowMessageBox(ByVal Id As Integer, Optional ByVal Str1 As String = "", Optional ByVal Str2 As String = "")

        ' The lookup runs before the Select, even for IDs that end in the fallback. CShort throws
        ' OverflowException for an Id outside the Short range, so nothing is shown in that case.
        Dim MessageRecord = PoPUpJpnEngNameTable.GetPopUpMsg(CShort(Id))
        Dim strOutput As String

        ' Only the IDs listed as cases show the table record. Any other ID reaches Case Else and
        ' shows fallback text, even when the table has a record for it, so a new message ID needs
        ' its own case here.
        Select Case Id
            Case 508
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 501
                'PARAMETER_ERROR
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 502
                'NUMERIC_ERROR
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 522
                'configration画面のスピードパターンの数値のみ入れる時
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 523
                'configration画面のスピードパターンの数値範囲
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 503
                'RANGE_ERROR
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 507
                ' Fills both placeholders in turn. For example, a record of "Range {0} to {1}"
                ' with Str1 "1" and Str2 "100" becomes "Range 1 to 100".
                strOutput = MessageRecord.Replace("{0}", Str1).Replace("{1}", Str2)
                MessageBox.Show(strOutput, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 509
                ' Only {1} is replaced, so Str1 is ignored for 509 and any {0} in its record stays
                ' as literal text.
                strOutput = MessageRecord.Replace("{1}", Str2)
                MessageBox.Show(strOutput, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 506
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 504
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 505
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 511
                strOutput = MessageRecord.Replace("{0}", Str1).Replace("{1}", Str2)
                MessageBox.Show(strOutput, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 551
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 553
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 552
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 554
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 555
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 556
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 557
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 558
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 559
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 560
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 561
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 562
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 563
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 564
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 565
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 566
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 567
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 568
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 569
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 570
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 521
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 550
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 512
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
            Case 510
                MessageBox.Show(MessageRecord, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)

            Case Else
                ' The fallback ignores the table record and shows the numeric ID followed by Str1.
                MessageBox.Show("Message Unregistered  ID:: " & Id & " " & Str1, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
        End Select

    End Sub

    ''' <summary>
    '''メッセージ取得
    ''' </summary>
    ''' <param name="Id">Message No</param>
    Public Function GetMessage(ByVal Id As Short, Optional ByVal Str1 As String = "", Optional ByVal Str2 As String = "") As String

        ' This function takes a Short directly, so the caller does the conversion instead of a
        ' CShort call here.
        Dim MessageRecord = PoPUpJpnEngNameTable.GetPopUpMsg(Id)
        Dim MessageStr As String

        MessageStr = MessageRecord
        ' The record text is the default result; only the IDs listed below change it.
        Select Case Id

            Case 201
                ' An empty Str1 leaves the record unchanged. For example, 201 with "COM3" becomes
                ' the record followed by "(COM3)".
                If Str1 <> "" Then
                    MessageStr = MessageRecord & "(" & Str1 & ")"
                End If
            Case 202
                If Str1 <> "" Then
                    MessageStr = MessageRecord & "(" & Str1 & ")"
                End If
            Case 203
                If Str1 <> "" Then
                    MessageStr = MessageRecord & "(" & Str1 & ")"
                End If
            Case 204
                If Str1 <> "" Then
                    MessageStr = MessageRecord & "(" & Str1 & ")"
                End If
            Case 511
                MessageStr = MessageRecord.Replace("{0}", Str1).Replace("{1}", Str2)
            ' The label is appended even when Str1 is empty, which gives the record followed by "
            ' (Label: )".
            Case 30
                '-ENP'
                MessageStr = MessageRecord & " (Label:" & Str1 & " )"
            Case 31
                '-PRGNG-ENP'
                If Language = Eng_Language Then
                    MessageStr = MessageRecord & "Label:" & Str1 & " Row:" & Str2
                Else
                    MessageStr = MessageRecord & "Label:" & Str1 & " 行番号:" & Str2
                End If
        End Select

        Return MessageStr

    End Function

    ''' <summary>
    '''メッセージ取得
    ''' </summary>
    ''' <param name="Id">Message No</param>
    Public Function GetMessageEventError(ByVal Id As Short, Optional ByVal Str1 As String = "", Optional ByVal Str2 As String = "") As String

        ' This function differs from GetMessage only in this lookup call; the formatting cases
        ' below repeat GetMessage, so a change to one set of cases should be made in the other as
        ' well.
        Dim MessageRecord = PoPUpJpnEngNameTable.GetPopUpMsg_NoneMsgNo(Id)
        Dim MessageStr As String

        MessageStr = MessageRecord
        Select Case Id
            Case 201
                If Str1 <> "" Then
                    MessageStr = MessageRecord & "(" & Str1 & ")"
                End If
            Case 202
                If Str1 <> "" Then
                    MessageStr = MessageRecord & "(" & Str1 & ")"
                End If
            Case 203
                If Str1 <> "" Then
                    MessageStr = MessageRecord & "(" & Str1 & ")"
                End If
            Case 204
                If Str1 <> "" Then
                    MessageStr = MessageRecord & "(" & Str1 & ")"
                End If
            Case 511
                MessageStr = MessageRecord.Replace("{0}", Str1).Replace("{1}", Str2)
            Case 30
                '-ENP'
                MessageStr = MessageRecord & " (Label:" & Str1 & " )"
            Case 31
                '-PRGNG-ENP'
                If Language = Eng_Language Then
                    MessageStr = MessageRecord & "Label:" & Str1 & " Row:" & Str2
                Else
                    MessageStr = MessageRecord & "Label:" & Str1 & " 行番号:" & Str2
                End If
        End Select

        Return MessageStr

    End Function


End Class
