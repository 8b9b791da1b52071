' Declares the controls and the form-level state of a test form: a block of numTextBox fields
' bound with WithEvents, plus flags, timer counters, line coefficients and communication objects
' that the form's event handlers share across a run. Option Explicit On makes every variable in
' this file need a declaration, so a misspelt field name fails to compile instead of silently
' creating a new variable.
Option Explicit On

Imports ES_NET


Imports ES_NET.ES_Data.clsADOData
Imports ES_NET.clsKorrektur
Imports ES_NET.CDruck
Imports ES_NET.clsRM
Imports ES_NET.clsZNumber
Imports ES_NET.clsGlobalData
Imports ESNetWrapper.ClsESNetWrapper


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmSerTest
    Inherits System.Windows.Forms.Form

    '**************************************************************************
    '
    ' Function:
    ' Test module for PTZ and volume converter
    '
    '**************************************************************************

#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets methods with a Handles clause on these fields receive the text boxes'
	''' events, and assigning a new instance moves those handlers to it.
	''' </summary>
	Friend WithEvents txtTLuft As numTextBox
	Friend WithEvents ZSoll As numTextBox
	Friend WithEvents KSoll As numTextBox
	Friend WithEvents TSoll As numTextBox
    Friend WithEvents PSoll As numTextBox
    Friend WithEvents PUeber As numTextBox
    Friend WithEvents Pressure As numTextBox
    Friend WithEvents ZIstAVG As numTextBox
	Friend WithEvents KIstAVG As numTextBox
	Friend WithEvents TIstAVG As numTextBox
	Friend WithEvents ZSollAVG As numTextBox
	Friend WithEvents KSollAVG As numTextBox
	Friend WithEvents TSollAVG As numTextBox
	Friend WithEvents PErr As numTextBox
	Friend WithEvents PIstAVG As numTextBox
	Friend WithEvents PSollAVG As numTextBox
	Friend WithEvents ZValue As numTextBox
	Friend WithEvents KValue As numTextBox
    Friend WithEvents Temperature As numTextBox
    Friend WithEvents ZErr As numTextBox
	Friend WithEvents KErr As numTextBox
	Friend WithEvents TErr As numTextBox
	Friend WithEvents txtVBSollStart As numTextBox
	Friend WithEvents txtVBSollEnd As numTextBox
	Friend WithEvents txtVNErr As numTextBox
	Friend WithEvents txtVNSollDiff As numTextBox
	Friend WithEvents txtVNSollVNIstDiff As numTextBox
	Friend WithEvents txtVNIstDiff As numTextBox
	Friend WithEvents txtVNIstStart As numTextBox
	Friend WithEvents txtVBIstDiff As numTextBox
	Friend WithEvents txtVBIstEnd As numTextBox
	Friend WithEvents txtVBIstStart As numTextBox
	Friend WithEvents txtVBSollDiff As numTextBox
	Friend WithEvents HeatingValue As numTextBox
	Friend WithEvents txtEnergyDiff As numTextBox
	Friend WithEvents txtEnergyStop As numTextBox
	Friend WithEvents txtEnergyStart As numTextBox
    Friend WithEvents txtVNIstEnd As numTextBox
    Friend WithEvents PLUFT As numTextBox
    Friend WithEvents fraJustage As System.Windows.Forms.GroupBox
    Friend WithEvents lblcountdownSek As System.Windows.Forms.Label
#End Region

#Region "Lokale Konstanten und Variablen"
    ''' <summary>
    ''' These two fields are public, so code outside the form can set them before showing it; the
    ''' rest of the state below is private to the form.
    ''' </summary>
    Public Append As Boolean
    Public TestType As String
    Private MyFactoryNumber As String

    Private EndClicked As Boolean
    Private Cancel As Boolean
    Private StartTime As String

	Private ThresholdErr As Boolean
	Private PressureType As Short
    Private ReadParallel As Boolean
    Private sNormalID As String

	''' <summary>
	''' Holds Nothing until assigned, so any use before the data object is set up fails with a null
	''' reference.
	''' </summary>
	Private _pDatenDB As clsADOData
	Private key As String
	Private ID As Integer

	Private ActiveRecord As Short

	''' <summary>
	''' Being a Const, the limit is fixed at compile time, and changing it changes every use in the
	''' class at once.
	''' </summary>
	Private Const AnzNormale As Short = 3 'max. anzahl der normale

	Private Reading As Boolean
	Private NormaleFlags As String
	Private NormaleDone As Boolean
	Private transactionActive As Boolean

	Private TimerInitInterval As Integer
	Private RestInterval As Short
	Private TimerRepeats As Short

	'Justagepunkte
	Private PPoints As Short 'Anzahl Punkte bei Druck_Options-Justage
	Private TPoints As Short 'Anzahl Punkte bei Temp_Options-Justage

	''' <summary>
	''' Declared without bounds, so the array is Nothing until ReDim or an assignment gives it
	''' elements.
	''' </summary>
	Private Temperatures() As basEichung.TValues 'Array von TemperaturWerten

	'Werte der Ausgleichsgeraden
	Private offset As Double
	Private gain As Double
	Private TOffset As Double
	Private Tgain As Double

	''' <summary>
	''' Komm is typed to _CBaseKomm, so calls through it reach only members that type declares,
	''' whatever object is assigned to it.
	''' </summary>
	Private Komm As _CBaseKomm
	Private IECKomm As CIECKomm
	Private Manuell As CManuell

	''' <summary>
	''' Both button arrays are declared without bounds and stay Nothing until filled, so indexing
	''' them earlier throws.
	''' </summary>
	Private Command1 As System.Windows.Forms.Button()
	Private cmdAuto As System.Windows.Forms.Button()
#End Region
End Class
