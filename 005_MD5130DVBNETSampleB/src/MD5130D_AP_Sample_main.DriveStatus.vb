Option Strict Off
Option Explicit On
Partial Public Class MD5130D_AP_Sample_main
	Inherits System.Windows.Forms.Form
	
	
	'****************************************************************
	'   Comando
	'****************************************************************
	'****************************************************************
	
	
	
	'****************************************************************
	'Function : RDT_DriveStatusDisp_<###>
	'
	'Detail   : Operates a drive display.
	'
	'Parameter: String CmdType : Command kind.
	'           String Puls    : Puls
	'
	'Return   : None
	'****************************************************************
	Private Sub RDT_DriveStatusDisp_Screen_No1(ByVal CmdType As String, ByVal Puls As String)
		' Index 1 of gUnit is the unit this screen shows.
		Const ItemNo_1 As Integer = 1 'ItemNo_max=2
		
		Try
			
			Select Case CmdType
				
				'ABS(Absolute position)-----------------------------------------------------
				Case CmdTypeABS, CmdTypeABA 'ABS, ABA
					' When DriveStatus is False, a known command type changes no indicator or
					' text.
					If gUnit(ItemNo_1).DriveStatus = True Then  'True:Drive,False:Stop
						Lbl_Screen_No1_ABS_DriveGray.Visible = False
						Lbl_Screen_No1_ABS_DriveRed.Visible = True
						' Puls is shown as received, then the box is passed to SetTextBoxLostFocus
						' with FormattingConst.
						Txt_ABS_Screen_No1.Text = Puls
						'----------------------------------------------------------
						Call SetTextBoxLostFocus(Txt_ABS_Screen_No1, FormattingConst)
						'----------------------------------------------------------
						Lbl_Screen_No1_INC_DriveGray.Visible = True
						Lbl_Screen_No1_INC_DriveRed.Visible = False
						Txt_INC_Screen_No1.Text = ""
						Lbl_Screen_No1_CNT_DriveGray.Visible = True
						Lbl_Screen_No1_CNT_DriveRed.Visible = False
						Lbl_Screen_No1_HOM_DriveGray.Visible = True
						Lbl_Screen_No1_HOM_DriveRed.Visible = False
					End If
					
					'INC(Increment position)----------------------------------------------------
				Case CmdTypeINC, CmdTypeICA 'INC, ICA
					If gUnit(ItemNo_1).DriveStatus = True Then  'True:Drive,False:Stop
						Lbl_Screen_No1_ABS_DriveGray.Visible = True
						Lbl_Screen_No1_ABS_DriveRed.Visible = False
						Txt_ABS_Screen_No1.Text = ""
						Lbl_Screen_No1_INC_DriveGray.Visible = False
						Lbl_Screen_No1_INC_DriveRed.Visible = True
						Txt_INC_Screen_No1.Text = Puls
						'----------------------------------------------------------
						Call SetTextBoxLostFocus(Txt_INC_Screen_No1, FormattingConst)
						'----------------------------------------------------------
						Lbl_Screen_No1_CNT_DriveGray.Visible = True
						Lbl_Screen_No1_CNT_DriveRed.Visible = False
						Lbl_Screen_No1_HOM_DriveGray.Visible = True
						Lbl_Screen_No1_HOM_DriveRed.Visible = False
					End If
					
					'CNT(Continuity position)---------------------------------------------------
				Case CmdTypeCNT 'CNT
					If gUnit(ItemNo_1).DriveStatus = True Then  'True:Drive,False:Stop
						Lbl_Screen_No1_ABS_DriveGray.Visible = True
						Lbl_Screen_No1_ABS_DriveRed.Visible = False
						Txt_ABS_Screen_No1.Text = ""
						Lbl_Screen_No1_INC_DriveGray.Visible = True
						Lbl_Screen_No1_INC_DriveRed.Visible = False
						Txt_INC_Screen_No1.Text = ""
						Lbl_Screen_No1_CNT_DriveGray.Visible = False
						Lbl_Screen_No1_CNT_DriveRed.Visible = True
						Lbl_Screen_No1_HOM_DriveGray.Visible = True
						Lbl_Screen_No1_HOM_DriveRed.Visible = False
					End If
					
					'HOM(Origin return)---------------------------------------------------------
				Case CmdTypeHOM 'HOM
					If gUnit(ItemNo_1).DriveStatus = True Then  'True:Drive,False:Stop
						Lbl_Screen_No1_ABS_DriveGray.Visible = True
						Lbl_Screen_No1_ABS_DriveRed.Visible = False
						Txt_ABS_Screen_No1.Text = ""
						Lbl_Screen_No1_INC_DriveGray.Visible = True
						Lbl_Screen_No1_INC_DriveRed.Visible = False
						Txt_INC_Screen_No1.Text = ""
						Lbl_Screen_No1_CNT_DriveGray.Visible = True
						Lbl_Screen_No1_CNT_DriveRed.Visible = False
						Lbl_Screen_No1_HOM_DriveGray.Visible = False
						Lbl_Screen_No1_HOM_DriveRed.Visible = True
					End If
					
				Case Else
					
					' Any other command type greys all four move indicators even when the unit is
					' stopped; the text boxes keep their values.
					Lbl_Screen_No1_ABS_DriveGray.Visible = True
					Lbl_Screen_No1_ABS_DriveRed.Visible = False
					Lbl_Screen_No1_INC_DriveGray.Visible = True
					Lbl_Screen_No1_INC_DriveRed.Visible = False
					Lbl_Screen_No1_CNT_DriveGray.Visible = True
					Lbl_Screen_No1_CNT_DriveRed.Visible = False
					Lbl_Screen_No1_HOM_DriveGray.Visible = True
					Lbl_Screen_No1_HOM_DriveRed.Visible = False
					
			End Select
			
		Catch ex As Exception
			' Exceptions are only written to the console; controls already changed before the
			' throw keep their new state.
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : ABS_DriveStatus_<###>
	'
	'Detail   : The result of operation of the ABS(Absolute position driver) is confirmed, and it acts according to the result.
	'
	'           (Appropriateness of "Data")
	'           1. 5TH is "X"?
	'
	'Parameter: String Data
	'
	'Return   : None
	'****************************************************************
	Private Sub ABS_DriveStatus_Screen_No1(ByVal Data As String)
		
		Dim RepData As String
		
		Try
			
			' Only replies with "X" at the position tested here are acted on; any other reply
			' changes nothing. The last two characters are the error code, and "00" counts as no
			' error.
			If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then 'X(Error occurs.)"
				
				RepData = MD5130D_VbStrings.Right(Data, 2) 'Spare Byte(Error code)
				If RepData = "00" Then 'Not error
					Txt_ABS_Screen_No1.Enabled = True
				Else
					' The text box is enabled on both outcomes; a code other than "00" also shows
					' its message.
					Txt_ABS_Screen_No1.Enabled = True
					
					Call CMD_DriveStatus_ErrorMSG_Screen_No1(RepData)
				End If
			End If
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : INC_DriveStatus_<###>
	'
	'Detail   : The result of operation of the INC(Increment position driver) is confirmed, and it acts according to the result.
	'
	'           (Appropriateness of "Data")
	'           1. 5TH is "X"?
	'
	'Parameter: String Data
	'
	'Return   : None
	'****************************************************************
	Private Sub INC_DriveStatus_Screen_No1(ByVal Data As String)
		
		Dim RepData As String
		
		Try
			
			If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then  'X(Error occurs.)"
				
				RepData = MD5130D_VbStrings.Right(Data, 2) 'Spare Byte(Error code)
				If RepData = "00" Then 'Not error
					Txt_INC_Screen_No1.Enabled = True
				Else
					' As with ABS, the box is enabled on both outcomes and only a non-"00" code
					' shows a message.
					Txt_INC_Screen_No1.Enabled = True
					
					Call CMD_DriveStatus_ErrorMSG_Screen_No1(RepData)
				End If
			End If
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : SST_DriveStatus_<###>
	'
	'Detail   : The result of operation of the SST(Sudden stop) is confirmed, and it acts according to the result.
	'           (Cancel in acceleration or the cause (the error) generated by deceleration)
	'
	'           (Appropriateness of "Data")
	'           1. 5TH is "X"?
	'
	'Parameter: String Data
	'
	'Return   : None
	'****************************************************************
	Private Sub SST_DriveStatus_Screen_No1(ByVal Data As String)
		
		Dim RepData As String
		
		Try
			
			If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then 'X(Error occurs.)"
				
				RepData = MD5130D_VbStrings.Right(Data, 2) 'Spare Byte(Error code)
				If RepData = "00" Then 'Not error
					' A "00" reply enables both text boxes. An error code only shows its message
					' and leaves them as they are.
					Txt_ABS_Screen_No1.Enabled = True
					Txt_INC_Screen_No1.Enabled = True
				Else
					Call CMD_DriveStatus_ErrorMSG_Screen_No1(RepData)
				End If
			End If
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : CNT_DriveStatus_<###>
	'
	'Detail   : The result of operation of the CNT(Continuity Position) is confirmed, and it acts according to the result.
	'
	'           (Appropriateness of "Data")
	'           1. 5TH is "X"?
	'
	'Parameter: String Data
	'
	'Return   : None
	'****************************************************************
	Private Sub CNT_DriveStatus_Screen_No1(ByVal Data As String)
		
		Dim RepData As String
		
		Try
			
			If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then 'X(Error occurs.)"
				
				RepData = MD5130D_VbStrings.Right(Data, 2) 'Spare Byte(Error code)
				' On "00" the CNT buttons are left alone; the end-of-move event codes in
				' CMD_DriveStatus_EventMSG_Screen_No1 re-enable them.
				If RepData = "00" Then 'Not error
					'Nop
				Else
					' A code other than "00" re-enables both CNT buttons here as well as showing
					' the message.
					Btn_Start_CNTp_Screen_No1.Enabled = True
					Btn_Start_CNTm_Screen_No1.Enabled = True
					
					Call CMD_DriveStatus_ErrorMSG_Screen_No1(RepData)
				End If
			End If
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : HOM_DriveStatus_<###>
	'
	'Detail   : The result of operation of the HOM(Origin to return) is confirmed, and it acts according to the result.
	'
	'           (Appropriateness of "Data")
	'           1. 5TH is "X"?
	'
	'Parameter: String Data
	'
	'Return   : None
	'****************************************************************
	Private Sub HOM_DriveStatus_Screen_No1(ByVal Data As String)
		
		Dim RepData As String
		
		Try
			
			If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then 'X(Error occurs.)"
				
				RepData = MD5130D_VbStrings.Right(Data, 2) 'Spare Byte(Error code)
				If RepData = "00" Then 'Not error
					'Nop
				Else
					Call CMD_DriveStatus_ErrorMSG_Screen_No1(RepData)
				End If
			End If
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : RST_DriveStatus_<###>
	'
	'Detail   : The result of operation of the RST(Stop) is confirmed, and it acts according to the result.
	'           (Cancel in acceleration or in the cause deceleration generated by deceleration)
	'
	'           (Appropriateness of "Data")
	'           1. 5TH is "X"?
	'
	'Parameter: String Data
	'
	'Return   : None
	'****************************************************************
	Private Sub RST_DriveStatus_Screen_No1(ByVal Data As String)
		
		Dim RepData As String
		
		Try
			
			If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then 'X(Error occurs.)"
				
				RepData = MD5130D_VbStrings.Right(Data, 2) 'Spare Byte(Error code)
				If RepData = "00" Then 'Not error
					'Nop
				Else
					Call CMD_DriveStatus_ErrorMSG_Screen_No1(RepData)
				End If
			End If
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : SAP_DriveStatus_<###>
	'
	'Detail   : The result of operation of the SAP(Change driving speed) is confirmed, and it acts according to the result.
	'           (The error generating by error or deceleration)
	'
	'           (Appropriateness of "Data")
	'           1. 5TH is "X"?
	'
	'Parameter: String Data
	'
	'Return   : None
	'****************************************************************
	Private Sub SAP_DriveStatus_Screen_No1(ByVal Data As String)
		
		Dim RepData As String
		
		Try
			
			If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then 'X(Error occurs.)"
				
				RepData = MD5130D_VbStrings.Right(Data, 2) 'Spare Byte(Error code)
				If RepData = "00" Then 'Not error
					'nop
				Else
					Call CMD_DriveStatus_ErrorMSG_Screen_No1(RepData)
				End If
			End If
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : SPD_DriveStatus_<###>
	'
	'Detail   : The result of operation of the SPD(Change driving speed) is confirmed, and it acts according to the result.
	'           (The error generating by error or deceleration)
	'
	'           (Appropriateness of "Data")
	'           1. 5TH is "X"?
	'
	'Parameter: String Data
	'
	'Return   : None
	'****************************************************************
	Private Sub SPD_DriveStatus_Screen_No1(ByVal Data As String)
		Const ItemNo_1 As Integer = 1 'ItemNo_max=2
		
		Dim RepData As String
		
		Try
			
			If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then 'X(Error occurs.)"
				
				RepData = MD5130D_VbStrings.Right(Data, 2) 'Spare Byte(Error code)
				If RepData = "00" Then 'Not error
					' SpeedEditFlag is cleared whether or not the driver reports an error.
					gUnit(ItemNo_1).SpeedEditFlag = False
				Else
					gUnit(ItemNo_1).SpeedEditFlag = False
					
					Call CMD_DriveStatus_ErrorMSG_Screen_No1(RepData)
				End If
			End If
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : HOF_HON_DriveStatus_<###>
	'
	'Detail   : The result of operation of the HOF(Turned off the return to origin point) or The HON(Turned on the return to origin point) is confirmed, and it acts according to the result.
	'
	'           (Appropriateness of "Data")
	'           1. 5TH is "X"?
	'
	'Parameter: String Data
	'
	'Return   : None
	'****************************************************************
	Private Sub HOF_HON_DriveStatus_Screen_No1(ByVal Data As String)
		
		Dim RepData As String
		
		Try
			
			If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then 'X(Error occurs.)"
				
				RepData = MD5130D_VbStrings.Right(Data, 2) 'Spare Byte(Error code)
				If RepData = "00" Then 'Not error
					'Nop
				Else
					Call CMD_DriveStatus_ErrorMSG_Screen_No1(RepData)
				End If
			End If
			
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : RIN_InSignalStatus_<###>
	'
	'Detail   : The Auxiliary terminals is extracted, and it displays corresponding to the On/Off status.
	'
	'           ex. Reply Data:"415030303030030130043134"
	'Parameter: String Data : Reply Data
	'
	'Return   : None
	'****************************************************************
	Private Sub RIN_InSignalStatus_Screen_No1(ByVal Data As String)
		Dim StatusBinary As String
		Dim l_TypeID As Long 'Binary conversion
		
		' The four hex characters at index 14 become a binary digit string, which is read back as
		' a decimal Long only so ToString can zero-pad it. At most 16 digits come out, and that
		' fits in a Long. Data shorter than 18 characters, or text that is not hex, throws; the
		' error is logged below and both indicators keep their state.
		Try
			
			'--- TYPE ID2 : Broad = Bit Data 56bit ---
			l_TypeID = Long.Parse(System.Convert.ToString(System.Convert.ToInt32(Data.Substring(14, 4), 16), 2))
			
			' StatusBinary holds 16 bits, most significant first, so index InSignalPos.Lmtm (7) is bit 8
			' and index InSignalPos.Lmtp (8) is bit 7. For a field of "0180": 384, binary "110000000", Long
			' 110000000, padded to "0000000110000000", giving "1" at both indexes.
			StatusBinary = l_TypeID.ToString("0000000000000000")
			
			'<Auxiliary terminals>
			'-Central control terminal-
			'-Machine terminal-    Behind    In  Not-use  Not-use  Not-use HLMTM-7 HLMTP-7  HOMS-7  HOME-7
			'       MSB(15) ----------------------------------------------------------> LSB(0)
			'------------------------------------------------------------------------------------------
			'Byte(14)    15     14      13      12       11     10      9       8       7       6
			'Byte(15)     5      4       3       2        1      0
			
			If Integer.Parse(StatusBinary.Substring(InSignalPos.Lmtm, 1)) = 0 Then
				' A 0 bit lights the HLMTM indicator red whatever gSLMT_Flag holds.
				Lbl_Screen_No1_HLMTM_DriveGray.Visible = False
				Lbl_Screen_No1_HLMTM_DriveRed.Visible = True
			Else
				' While gSLMT_Flag is set, a bit of 1 does not grey the indicator. A limit shown
				' by event code 20 to 23 stays red until the next matched event clears the flag.
				If gSLMT_Flag = False Then
					Lbl_Screen_No1_HLMTM_DriveGray.Visible = True
					Lbl_Screen_No1_HLMTM_DriveRed.Visible = False
				End If
			End If
			
			' Same rule for bit 7 and the HLMTP indicator.
			If Integer.Parse(StatusBinary.Substring(InSignalPos.Lmtp, 1)) = 0 Then
				Lbl_Screen_No1_HLMTP_DriveGray.Visible = False
				Lbl_Screen_No1_HLMTP_DriveRed.Visible = True
			Else
				If gSLMT_Flag = False Then
					Lbl_Screen_No1_HLMTP_DriveGray.Visible = True
					Lbl_Screen_No1_HLMTP_DriveRed.Visible = False
				End If
			End If
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	
	'****************************************************************
	'Function : EEV_DriveStatus_<###>
	'
	'Detail   : The result of operation of the error is confirmed, and it acts according to the result.
	'
	'Parameter: String Data
	'
	'Return   : None
	'****************************************************************
	
	Private Sub EEV_DriveStatus_Screen_No1(ByVal Data As String)
		
		Try
			
			Dim XIndex As Integer
			Dim EEV_Code As String
			
			' Any "X" anywhere in Data counts here, not only the fifth character that the command
			' handlers test.
			XIndex = Data.IndexOf("X", 0)
			
			' The event code is the two characters at zero-based index 7. Data needs at least 9
			' characters or Substring throws and no message is shown.
			If XIndex <> -1 Then
				'---EEV_CodeProduction-----------------------------------------
				EEV_Code = Data.Substring(7, 2)
				
				'---CMD_DriveStatus_EventMSG----------------------------------------
				Call CMD_DriveStatus_EventMSG_Screen_No1(EEV_Code)
			End If
			
		Catch ex As Exception
			Call Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
		End Try
		
	End Sub
	
	'****************************************************************
	'Function : CMD_DriveStatus_ErrorMSG_<###>
	'
	'Detail   : Return the corresponding message from the code.
	'
	'Parameter: String RepData : Reply data from driver.
	'
	'Return   : None
	'****************************************************************
	Private Sub CMD_DriveStatus_ErrorMSG_Screen_No1(ByVal RepData As String)
		Dim pCnt As Integer 'Loop counter
		
		pCnt = 0
		' The scan stops at the first entry whose RspNo is "FF", so the table must end with one or
		' the index runs past its end. There is no Try here, so that exception, or a table that is
		' Nothing, is logged by the caller's Catch. A code of "FF", or one not in the table,
		' leaves the status label unchanged.
		Do Until gCMDRespTbl(pCnt).RspNo = "FF"
			
			If gCMDRespTbl(pCnt).RspNo = RepData Then
				
				Lab_UnitStatus_Screen_No1.Text = gCMDRespTbl(pCnt).ErrMsg
				Exit Do
			End If
			
			pCnt = pCnt + 1
			
		Loop
		
	End Sub
	
	'****************************************************************
	'Function : CMD_DriveStatus_EventMSG_<###>
	'
	'Detail   : Return the corresponding message from the code.
	'
	'Parameter: String EEV_Code : Reply event data from driver.
	'
	'Return   : None
	'****************************************************************
	Private Sub CMD_DriveStatus_EventMSG_Screen_No1(ByVal EEV_Code As String)
		Dim pCnt As Integer 'Loop counter
		
		pCnt = 0
		' Same "FF" end-marker rule as gCMDRespTbl. An exception here is caught in
		' EEV_DriveStatus_Screen_No1.
		Do Until gEEVTbl(pCnt).RspNo = "FF"
			
			If gEEVTbl(pCnt).RspNo = EEV_Code Then
				
				Lab_UnitStatus_Screen_No1.Text = gEEVTbl(pCnt).ErrMsg
				
				'<CNT operation end flag>-------------------------------------------------------
				If EEV_Code = "10" Or EEV_Code = "20" Or EEV_Code = "21" Or EEV_Code = "22" Or EEV_Code = "23" Or EEV_Code = "25" Or EEV_Code = "35" Then
					' Codes 10, 20, 21, 22, 23, 25 and 35 are the ones treated as ending a CNT
					' move; only these re-enable both CNT buttons.
					Btn_Start_CNTp_Screen_No1.Enabled = True
					Btn_Start_CNTm_Screen_No1.Enabled = True
				End If
				
				'<Soft limit error flag>--------------------------------------------------------
				gSLMT_Flag = False
				' Every matched event first clears gSLMT_Flag and greys both indicators. Only
				' codes 20 to 23 below set one back to red, so this reset must stay ahead of them.
				' An unmatched code changes neither the flag nor the indicators.
				Lbl_Screen_No1_HLMTP_DriveGray.Visible = True
				Lbl_Screen_No1_HLMTP_DriveRed.Visible = False
				Lbl_Screen_No1_HLMTM_DriveGray.Visible = True
				Lbl_Screen_No1_HLMTM_DriveRed.Visible = False
				'<Soft limit+ error flag>-------------------------------------------------------
				If EEV_Code = "20" Or EEV_Code = "22" Then
					' 20 and 22 light the HLMTP side, and 21 and 23 light the HLMTM side; either
					' way the flag latches the indicator against RIN_InSignalStatus_Screen_No1.
					Lbl_Screen_No1_HLMTP_DriveGray.Visible = False
					Lbl_Screen_No1_HLMTP_DriveRed.Visible = True
					gSLMT_Flag = True
				ElseIf EEV_Code = "21" Or EEV_Code = "23" Then
					Lbl_Screen_No1_HLMTM_DriveGray.Visible = False
					Lbl_Screen_No1_HLMTM_DriveRed.Visible = True
					gSLMT_Flag = True
				End If
				
				Exit Do
			End If
			
			pCnt = pCnt + 1
			
		Loop
		
	End Sub
End Class
