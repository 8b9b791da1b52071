' Declares the controls and private fields of one part of a partial Windows Forms form class; no
' code runs here, so other parts of the class must create, lay out and use these members. Option
' Strict Off below permits late binding and implicit narrowing conversions across this whole file.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmChannelSettings
    Inherits System.Windows.Forms.Form
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets other parts of the class attach handlers to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents udEncDigits As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The on-period and off-period up-down controls come in four of each, numbered 0 to 3 by their
    ''' name suffix; the order they are declared in has no effect.
    ''' </summary>
    Friend WithEvents _udOnPeriod_0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _udOnPeriod_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _udOffPeriod_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _udOffPeriod_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _udOffPeriod_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _udOffPeriod_0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _udOnPeriod_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents _udOnPeriod_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents pnlOutputChannel As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents pnlInputChannel As System.Windows.Forms.Panel
    Friend WithEvents fraEncVb As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents fraEncVref As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents Panel27 As System.Windows.Forms.Panel

	''' <summary>
	''' Class-level Dim fields are private; the numeric ones start at zero and the Boolean ones at
	''' False until assigned.
	''' </summary>
	Dim ZMax As Double
	Dim Cancel As Boolean
	' variable holds the Form's Caption
	Dim MyCaption As String
    ''' <summary>
    ''' Short limits this value to the range -32768 through 32767.
    ''' </summary>
    Dim iCRCOffset As Short
    Dim IsFilling As Boolean
    ''' <summary>
    ''' These arrays are declared without bounds, so they stay Nothing until assigned, and indexing
    ''' them before that throws a NullReferenceException.
    ''' </summary>
    Dim cboImpulsionFunction() As System.Windows.Forms.ComboBox
    Dim cboImpulsionValue() As System.Windows.Forms.ComboBox
    Dim lblOutputImpulsionValueUnit() As System.Windows.Forms.Label
    Dim cmdMask() As System.Windows.Forms.Button
End Class
