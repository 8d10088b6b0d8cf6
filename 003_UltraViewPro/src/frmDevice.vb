' A Windows Forms dialog for managing camera devices. The dialog holds a device list panel with a
' ListView and action buttons, and a settings panel with a tab control of combo boxes,
' radio-button groups and connection text boxes. It also hosts an ActiveX camera manager control
' and a Timer. Private fields carry state shared across the form's handlers: the add-or-modify
' mode, picture levels, per-device capability arrays, play flags for the hosted control, and
' stream, motion and trigger modes. A native import from CGIServer.dll sends CGI requests to a
' device by IP, port and credentials. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDevice
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses, and Friend opens
    ''' them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents DeviceList As System.Windows.Forms.Panel
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdStartRec As System.Windows.Forms.Button
    Friend WithEvents cmdStopRec As System.Windows.Forms.Button
    Friend WithEvents DeviceCamera As System.Windows.Forms.ListView
    Friend WithEvents cmdRemoveDevice As System.Windows.Forms.Button
    Friend WithEvents cmdModifyDevice As System.Windows.Forms.Button
    Friend WithEvents cmdNewDevice As System.Windows.Forms.Button
    Friend WithEvents cmdSaveAll As System.Windows.Forms.Button
    Friend WithEvents cmdSearchCamera As System.Windows.Forms.Button
    Friend WithEvents txtIPAddressS As System.Windows.Forms.TextBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents txtCameraS As System.Windows.Forms.TextBox
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents DeviceSetting As System.Windows.Forms.Panel
    Friend WithEvents titleDeviceSet As System.Windows.Forms.Label
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents Device As System.Windows.Forms.TabPage
    Friend WithEvents pnlResolution As System.Windows.Forms.Panel
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents cboQuality As System.Windows.Forms.ComboBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents cboRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cboResolution As System.Windows.Forms.ComboBox
    Friend WithEvents pnlRecord As System.Windows.Forms.Panel
    Friend WithEvents cboSchedule As System.Windows.Forms.ComboBox
    Friend WithEvents RBRecordType1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBRecordType0 As System.Windows.Forms.RadioButton
    Friend WithEvents txtCameraID As System.Windows.Forms.TextBox
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents cmdDisconnect As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents RBRecord1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBRecord As System.Windows.Forms.RadioButton
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents RBStreamType1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBStreamType As System.Windows.Forms.RadioButton
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtConnectPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtConnectAct As System.Windows.Forms.TextBox
    Friend WithEvents txtCameraTitle As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancelDevice As System.Windows.Forms.Button
    Friend WithEvents cmdSaveDevice As System.Windows.Forms.Button
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MaskedTextBox only accepts text matching its Mask, so the port entry is limited to the
    ''' allowed character pattern.
    ''' </summary>
    Friend WithEvents txtWebport As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents cmdSearchDevice As System.Windows.Forms.Button
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents labMode As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RBRecordType3 As System.Windows.Forms.RadioButton
    Friend WithEvents RBRecordType2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtModelName As System.Windows.Forms.TextBox
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    ''' <summary>
    ''' This is the interop wrapper for a COM ActiveX control from AxUCamManagerLib, hosted on the
    ''' form like any other control.
    ''' </summary>
    Friend WithEvents AxUltraCamX2 As AxUCamManagerLib.AxUCamManagerX
    Friend WithEvents Add_Sch As System.Windows.Forms.LinkLabel
    Friend WithEvents RBStreamType2 As System.Windows.Forms.RadioButton
    Friend WithEvents RBRecordType4 As System.Windows.Forms.RadioButton
    Friend WithEvents cboSchedule2 As System.Windows.Forms.ComboBox

    Private DeviceMode As String  '"New" : Add device, "Modify" : Modify device
    Private WaitSec As Integer
    ''' <summary>
    ''' In VB.NET the single As Integer applies to all three names, so each one is an Integer
    ''' starting at 0.
    ''' </summary>
    Private Brightness, Contrast, ColorLevel As Integer
    Private MotionOCX As Video
    Private retModelName As String

    ''' <summary>
    ''' These arrays stay Nothing until they are assigned or ReDim'd, so indexing them earlier
    ''' throws a NullReferenceException.
    ''' </summary>
    Private dev_di() As String
    Private dev_Fr_max() As Integer
    Private dev_Fr_auto() As Integer
    Private dev_def1() As Integer
    Private dev_def2() As Integer
    Private dev_def3() As Integer

    'in devices setting options the View OCX can't establish two times. for this reason Flag is added.
    Private ViewOCX_Flag1 As Integer = 0 'for Preview: -1 while AxUltraCamX2 is playing
    ''' <summary>
    ''' Like the other play flags, it starts explicitly at 0, the state before the hosted control
    ''' has been set up.
    ''' </summary>
    Private ViewOCX_Flag2 As Integer = 0 'for CropRatio and c_handler_flag
    Private ViewOCX_Flag3 As Integer = 0 'for CropRatio 8F
    Private ViewOCX_Flag4 As Integer = 0 'for CropRatio 9L
    Private ViewOCX_Flag5 As Integer = 0 'for BandWidth 5D

    ''' <summary>
    ''' A Declare import defaults to ANSI string marshalling. The caller passes the reply buffer's
    ''' size in nBufferSize and its address as a 64-bit Long in pBuffer.
    ''' </summary>
    Private Declare Function OnGetCGI Lib "CGIServer.dll" _
       (ByVal strIP As String, ByVal nPort As Integer, _
                ByVal strID As String, ByVal strPwd As String, _
                     ByVal cstrUrl As String, ByVal nBufferSize As Integer, ByVal pBuffer As Long) As Integer

    ''' <summary>
    ''' This array is also Nothing until assigned, so code must fill it before reading an index.
    ''' </summary>
    Private sch_sqno() As Integer

    Private nStreamMode As Integer          'Stream mode
    ''' <summary>
    ''' All three names share the Integer type from the one As clause, and each one starts at 0.
    ''' </summary>
    Private m_nH264, m_nMPEG4, m_nMJPEG As Integer  'Stream mode for check box.

    Private nMotionDetect As Integer        'current motion detection mode
    Private nTriggerIn As Integer           'current trigger-in mode, 0: disable trigger-in alarm, 1: trigger-in alarm
    Private nTriggerOut As Integer          'current trigger-out mode 0: disable trigger-out signal, 1: enable trigger out signal when detecting motion.

    ''' <summary>
    ''' The field starts at 0 until code assigns a platform type.
    ''' </summary>
    Private m_nPlatFormType As Integer

    ''' <summary>
    ''' The brand number is held as a String, not a number, so it is compared and stored as text.
    ''' </summary>
    Private dev_BrandName() As String
    Private dev_BrandNo() As String

    ''' <summary>
    ''' InitializeComponent creates and lays out every control above, so the WithEvents fields are
    ''' Nothing until it returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs even if disposing the
        ' container throws.
        Try
            ' Managed components are only released when disposing is True, that is, from an
            ' explicit Dispose and not from finalization. The container is Nothing when nothing
            ' was registered in it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
