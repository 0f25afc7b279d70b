' Designer-generated half of a Windows Forms main window. It declares the window's menu items,
' buttons, labels and picture boxes as event-bound fields. It also declares two user32 imports for
' window redraw and message sending. Shared state covers layout coordinate arrays, text and
' description buffers, panel dimensions, and flags plus remembered date parts for input handling.
' The constructor runs InitializeComponent. Dispose releases the component container before
' handing off to the base form.
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Plate_Main_Form
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any Handles clause in this partial class attach to these controls' events,
    ''' and assigning a new control to one of these fields moves those handlers to it automatically.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem_Copyright As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
    Friend WithEvents Button_xfdzSave As Button
    Friend WithEvents Label_name As Label
    Friend WithEvents PictureBox_Main As PictureBox
    Friend WithEvents PictureBox_hechong As PictureBox
    Friend WithEvents Label_InfoShade As Label
    Friend WithEvents Button_Word As Button
    Friend WithEvents ToolStripMenuItem_Geju As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Jianduan As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Setting As ToolStripMenuItem
    Friend WithEvents Button_ZhangshengVisible As Button
    Friend WithEvents PictureBox_ZhangshengVisible As PictureBox
    Friend WithEvents ToolStripMenuItem_Xiaoyun As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_RYSLFY As ToolStripMenuItem
    Friend WithEvents Label_HuankongMonth As Label
    Friend WithEvents Label_HuankongYear As Label
    Friend WithEvents Label_HuankongLiunian As Label
    Friend WithEvents Label_HuankongYun As Label
    Friend WithEvents Label_HuankongTime As Label
    Friend WithEvents Label_HuankongDay As Label
    Friend WithEvents ToolStripMenuItem_Birthday As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_GanZhi As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_Update As ToolStripMenuItem
    Friend WithEvents Button_Zeri As Button
    Friend WithEvents PictureBox_DrawingHechong As PictureBox

    ''' <summary>
    ''' Declare binds each name to the user32 export when it is first called; the Alias on
    ''' SendMessage selects the ANSI entry point SendMessageA, so its String lParam is marshalled as
    ''' ANSI text.
    ''' </summary>
    Private Declare Function RedrawWindow Lib "user32" (ByVal hWnd As Long, ByVal lprcUpdate As Long, ByVal hrgnUpdate As Long,
        ByVal fuRedraw As Long) As Long

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer,
        ByVal lParam As String) As Integer

    'WM_SETREDRAW message is thus used to turn redrawing off or on for a given control by passing 0 (off) or 1 (on) to the wParam parameter of SendMessage. 
    Private WM_SETREDRAW As Byte = &HB

    Private TextInfo As String = ""
    Private TextWXXQ As String

    Private Form_OriginalWidth As Double = 1000
    Private Form_OriginalHeight As Double = 750
    Private UT As Double

    Public Global_Zhangsheng_DropTable As Boolean = False
    '//窗体内统一定坐标
    '\\取列数
    Dim Frame_Col(20) As Integer
    Dim Frame_Row(36) As Integer
    Dim Text_Row(13) As Integer
    Dim Dist_CanggaG_Row As Integer
    Dim Dist_Zhangsheng_Row As Integer
    Dim Text_Col1(9) As Integer
    Dim Text_Col2(9) As Integer
    Dim Dist1_Col As Integer
    Dim Dist2_Col As Integer


    Dim DescribeXK1 As String = ""
    Dim DescribeXK2 As String = ""
    Dim DescribeXK3 As String = ""
    Dim DescribeXK4 As String = ""
    Dim DescribeXK5 As String = ""
    Dim DescribeXK6 As String = ""

    Dim PanelW As Integer = 1000
    Dim PanelH As Integer = 750

    Dim DXyunSelectChangeStatus As Boolean = False
    Dim ComboxEenterKeyStaus As Boolean = True

    Dim oldKeyCode As Integer
    Dim oldYear As Integer
    Dim oldMonth As Integer
    Dim oldDay As Integer
    Dim oldHour As Integer
    Dim oldDayCount As Integer
    Dim KeyTypeNumber As Boolean = False


    Dim nowMouseWheel As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the container throws. The container
        ' is released only on an explicit dispose, where disposing is True, and only when
        ' components was ever assigned.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

End Namespace
