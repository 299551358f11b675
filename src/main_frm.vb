' Declares the main window as a partial form class: four heater panels, each with five level
' buttons named 0, 25, 50, 75 and 100, track bars, text boxes and name fields, plus a step or
' continuous choice and a timer. It also holds the USB HID vendor and product IDs, the driver's
' display name and ID, and fields for a list of HID devices, one chosen device and paired ten-byte
' output and input buffers.
Imports HIDLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class main_frm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field below stays
    ''' Nothing until it is assigned.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' AndAlso short-circuits, so a form with no container never touches a null reference.
            ' Components are released only on an explicit Dispose call, not on a finalizer pass.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls with Handles clauses instead of AddHandler.
    ''' </summary>
    Friend WithEvents rdoCont As System.Windows.Forms.RadioButton
    Friend WithEvents rdoStep As System.Windows.Forms.RadioButton
    Friend WithEvents txtSteps As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents heater1_0 As System.Windows.Forms.Button
    Friend WithEvents heater1_25 As System.Windows.Forms.Button
    Friend WithEvents heater1_50 As System.Windows.Forms.Button
    Friend WithEvents heater1_100 As System.Windows.Forms.Button
    Friend WithEvents heater1_75 As System.Windows.Forms.Button
    Friend WithEvents heater2_0 As System.Windows.Forms.Button
    Friend WithEvents heater2_25 As System.Windows.Forms.Button
    Friend WithEvents heater2_50 As System.Windows.Forms.Button
    Friend WithEvents heater2_100 As System.Windows.Forms.Button
    Friend WithEvents heater2_75 As System.Windows.Forms.Button
    Friend WithEvents txtH1Name As System.Windows.Forms.TextBox
    Friend WithEvents txtH2Name As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TrackBar5 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents heater3_0 As System.Windows.Forms.Button
    Friend WithEvents heater3_25 As System.Windows.Forms.Button
    Friend WithEvents heater3_50 As System.Windows.Forms.Button
    Friend WithEvents heater3_100 As System.Windows.Forms.Button
    Friend WithEvents heater3_75 As System.Windows.Forms.Button
    Friend WithEvents heater4_0 As System.Windows.Forms.Button
    Friend WithEvents heater4_25 As System.Windows.Forms.Button
    Friend WithEvents heater4_50 As System.Windows.Forms.Button
    Friend WithEvents heater4_100 As System.Windows.Forms.Button
    Friend WithEvents heater4_75 As System.Windows.Forms.Button
    Friend WithEvents txtH3Name As System.Windows.Forms.TextBox
    Friend WithEvents txtH4Name As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ' ---------------------------------------------------------------------------------
    '   GLOBAL CONSTANTS
    ' ---------------------------------------------------------------------------------

    Const VendorID As Long = &H12BF
    ''' <summary>
    ''' &amp;HFF03 is an Integer literal that fits, so it stays positive (65283) when widened to
    ''' Long.
    ''' </summary>
    Const ProductID As Long = &HFF03

    ' Driver description that appears in the Chooser, shorten if possible.
    Public Const s_csDriverDescription As String = "Mount Hub Pro Focuser"

    ''' <summary>
    ''' "MHP.Focuser" is 11 characters, under the stated 32-character limit.
    ''' </summary>
    Public Const s_csDriverID As String = "MHP.Focuser"            ' Driver ID, MUST BE LESS THAN 32 CHARACTERS IN LENGTH

    ' ---------------------------------------------------------------------------------

    Public IsConnected As Boolean
    Private wReadbyte As Integer

    Private HidDeviceList() As HIDLibrary.HidDevice
    ''' <summary>
    ''' The field shares its name with its type, so inside this class the type must be written as
    ''' HIDLibrary.HidDevice.
    ''' </summary>
    Private HidDevice As HIDLibrary.HidDevice
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds 10 bytes at indices 0 through 9.
    ''' </summary>
    Private BufferOut(9) As Byte
    Private BufferIn(9) As Byte

End Class
