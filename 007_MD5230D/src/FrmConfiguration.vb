' Declares the fields of a partial Windows Forms class. These are two event-bound buttons, six
' integer parameters for each of four Dsd sets on each of the X and Y axes, message and jog-status
' helpers, two shared calculation forms, and pulse and encoder scale values with Boolean flags.
' Because the class is partial, every part of it shares these fields. Nothing here assigns a
' value, so Integers start at zero, Booleans at False, and Strings and objects at Nothing.
Option Explicit On 

#Region "Imports statements"

Imports System.Threading
Imports MD5230D.Common
Imports MD5230D.ConstNum
Imports MD5230D.ConstJpn
Imports MD5230D.ConstEng

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these buttons, and assigning a new
    ''' Button moves those handlers to it.
    ''' </summary>
    Friend WithEvents Btn_PulseScaleCalculation As System.Windows.Forms.Button
    Friend WithEvents Btn_EncoderScaleCalculation As System.Windows.Forms.Button

#Region " Member variables Declaration "

    ''' <summary>
    ''' Each of Dsd sets 1 to 4 on the X axis has six fields in this order: acceleration rate,
    ''' deceleration rate, acceleration increase, start speed, acceleration time and deceleration
    ''' time.
    ''' </summary>
    Private mDsd1AccelerationRateX As Integer
    Private mDsd1DecelerationRateX As Integer
    Private mDsd1AccelerationIncreaseX As Integer
    Private mDsd1StartSpeedX As Integer
    Private mDsd1AccelerationTimeX As Integer
    Private mDsd1DecelerationTimeX As Integer
    Private mDsd2AccelerationRateX As Integer
    Private mDsd2DecelerationRateX As Integer
    Private mDsd2AccelerationIncreaseX As Integer
    Private mDsd2StartSpeedX As Integer
    Private mDsd2AccelerationTimeX As Integer
    Private mDsd2DecelerationTimeX As Integer
    Private mDsd3AccelerationRateX As Integer
    Private mDsd3DecelerationRateX As Integer
    Private mDsd3AccelerationIncreaseX As Integer
    Private mDsd3StartSpeedX As Integer
    Private mDsd3AccelerationTimeX As Integer
    Private mDsd3DecelerationTimeX As Integer
    Private mDsd4AccelerationRateX As Integer
    Private mDsd4DecelerationRateX As Integer
    Private mDsd4AccelerationIncreaseX As Integer
    Private mDsd4StartSpeedX As Integer
    Private mDsd4AccelerationTimeX As Integer
    Private mDsd4DecelerationTimeX As Integer
    ''' <summary>
    ''' The Y axis repeats the same layout. VB identifiers ignore case, so mDsd1startSpeedY matches
    ''' references written with either casing.
    ''' </summary>
    Private mDsd1AccelerationRateY As Integer
    Private mDsd1DecelerationRateY As Integer
    Private mDsd1AccelerationIncreaseY As Integer
    Private mDsd1startSpeedY As Integer
    Private mDsd1AccelerationTimeY As Integer
    Private mDsd1DecelerationTimeY As Integer
    Private mDsd2AccelerationRateY As Integer
    Private mDsd2DecelerationRateY As Integer
    Private mDsd2AccelerationIncreaseY As Integer
    Private mDsd2StartSpeedY As Integer
    Private mDsd2AccelerationTimeY As Integer
    Private mDsd2DecelerationTimeY As Integer
    Private mDsd3AccelerationRateY As Integer
    Private mDsd3DecelerationRateY As Integer
    Private mDsd3AccelerationIncreaseY As Integer
    Private mDsd3StartSpeedY As Integer
    Private mDsd3AccelerationTimeY As Integer
    Private mDsd3DecelerationTimeY As Integer
    Private mDsd4AccelerationRateY As Integer
    Private mDsd4DecelerationRateY As Integer
    Private mDsd4AccelerationIncreaseY As Integer
    Private mDsd4StartSpeedY As Integer
    Private mDsd4AccelerationTimeY As Integer
    Private mDsd4DecelerationTimeY As Integer

    Private mMessage As ShowMessage                     ' For message drawing by thread
    Private mCommandCount As Integer                    ' For multiple command count

    ''' <summary>
    ''' Being private, this form reference is reachable only through this class.
    ''' </summary>
    Private mfrmJogStatus As FrmJogStatus

    ''' <summary>
    ''' Shared fields belong to the type, so all FrmConfiguration instances see one pair of
    ''' calculation forms, and a form stored here outlives the instance that stored it.
    ''' </summary>
    Public Shared mFrmPulseScaleCalculation As FrmPulseScaleCalculation               ' For pulse scale calculation
    Public Shared mFrmEncoderScaleCalculation As FrmEncoderScaleCalculation           ' For encoder scale calculation

    ''' <summary>
    ''' Scale values are held as text, so numeric use needs a conversion, and that conversion throws
    ''' on empty or non-numeric strings.
    ''' </summary>
    Private mPulseScalePitchX As String
    Private mPulseScalePitchY As String
    Private mEncoderScaleCountX As String
    Private mEncoderScaleCountY As String
    ''' <summary>
    ''' These flags use the same N/D and X/Y suffixes as the Numeration and Denomination strings
    ''' below.
    ''' </summary>
    Private mPulseScaleCheckNX As Boolean
    Private mPulseScaleCheckDX As Boolean
    Private mPulseScaleCheckNY As Boolean
    Private mPulseScaleCheckDY As Boolean
    Private mPulseScaleNumerationX As String
    Private mPulseScaleDenominationX As String
    Private mPulseScaleNumerationY As String
    Private mPulseScaleDenominationY As String
    Private mEncoderScaleCheckNX As Boolean
    Private mEncoderScaleCheckDX As Boolean
    Private mEncoderScaleCheckNY As Boolean
    Private mEncoderScaleCheckDY As Boolean
    Private mEncoderScaleNumerationX As String
    Private mEncoderScaleDenominationX As String
    Private mEncoderScaleNumerationY As String
    Private mEncoderScaleDenominationY As String

#End Region

End Class
