' Declares the main form's designer-created controls (picture boxes, labels, a tooltip and a
' context menu with two items) along with the form-level state. The state covers audio listen and
' talk flags, channel paging counters, one camera's login, position and size settings, and wait
' counters. All of these fields are plain members with no initial values. Integers start at 0,
' strings at Nothing and the Boolean at False until other code assigns them.
Imports System.ComponentModel
Imports UltraViewPro.bdf
Imports ISCSE
Imports System.IO.Ports
Imports System.Threading
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Math
Imports UltraViewPro.qtview

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer container for components that have no visual parent, such as the tooltip and
    ''' context menu, so that they can be disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and Friend
    ''' makes the controls reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents LabSwitch As System.Windows.Forms.Label
    Friend WithEvents labPage As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip8 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Kept as a String rather than a Boolean, so any check against it must compare text values.
    ''' </summary>
    Dim listenState As String   '是否接聽音頻
    Dim talkState As String     '是否開始對講
    Dim pageCh As Integer
    Dim colCh As Integer    '行數
    Dim colPage As Integer  '追蹤行數
    Dim imgPath As String   '串流數據的保存路徑
    Dim totalPage As Integer    '總頁數
    Dim nowCh As Integer    '當前頻道計數
    Dim oldSplit As Integer
    Dim nowSplit As Integer '分組
    Dim channelID As Integer

    ''' <summary>
    ''' Declared with Dim instead of WithEvents, so no Handles clause can bind to its events; a
    ''' handler would have to be attached with AddHandler.
    ''' </summary>
    Dim label2 As System.Windows.Forms.Label

    Dim LastEventRowCount As Integer
    Dim NextPage As Integer
    Dim PrePage As Integer
    ''' <summary>
    ''' Holds a reference of type Video and stays Nothing until something assigns it.
    ''' </summary>
    Dim d13 As Video
    ''' <summary>
    ''' Connection settings are all kept as text, including the port, so numeric use needs a
    ''' conversion first.
    ''' </summary>
    Dim CameraIP As String
    Dim CameraAct As String
    Dim CameraPwd As String
    Dim CameraPort As String
    Dim Cameraindex As Integer
    ''' <summary>
    ''' Position and size are whole-pixel Integers that default to 0 until set.
    ''' </summary>
    Dim CameraX As Integer
    Dim CameraY As Integer
    Dim CameraWidth As Integer
    Dim CameraHeight As Integer
    Dim CameraFormat As String
    Dim sw As Integer
    Dim sh As Integer
    Dim dtw As Integer
    Dim dth As Integer
    Dim WaitSec As Integer
    Dim WaitSec4 As Integer
    Dim WaitSec3 As Integer
    ''' <summary>
    ''' Starts False, so automatic switching stays off until some code turns it on.
    ''' </summary>
    Dim bAutoSwitch As Boolean

End Class
