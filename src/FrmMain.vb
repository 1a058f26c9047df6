' Partial main window class on a C1 ribbon form: it declares the form's labels, panels, topic bars
' and picture boxes as WithEvents fields so handlers can bind to them, plus form-wide fields for
' two child forms, an OleDb command and reader, a WebClient and a SoftKey. The constructor builds
' the controls through InitializeComponent, and Dispose releases the components container before
' handing off to the base form.
Imports AxTTF160
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Net
Imports C1.C1Excel
Imports C1.Win.C1Chart
Imports C1.Win.C1FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Label is declared WithEvents, so Handles clauses on these names can catch their events.
    ''' </summary>
    Friend WithEvents 现金盘点 As System.Windows.Forms.Label
    Friend WithEvents 银行对账单 As System.Windows.Forms.Label
    Friend WithEvents 银行日记账 As System.Windows.Forms.Label
    Friend WithEvents 现金日记账 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents 报表分析 As System.Windows.Forms.Label
    Friend WithEvents 报表系统 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents 工资公式 As System.Windows.Forms.Label
    Friend WithEvents 月末处理 As System.Windows.Forms.Label
    Friend WithEvents 计件工资 As System.Windows.Forms.Label
    Friend WithEvents 工资录入 As System.Windows.Forms.Label
    Friend WithEvents 工资项目 As System.Windows.Forms.Label
    Friend WithEvents 工资菜单 As C1.Win.C1Command.C1TopicBar
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents 新建账套 As System.Windows.Forms.Label
    Friend WithEvents 在线升级 As System.Windows.Forms.Label
    Friend WithEvents 账套整理 As System.Windows.Forms.Label
    Friend WithEvents 账套恢复 As System.Windows.Forms.Label
    Friend WithEvents 账套备份 As System.Windows.Forms.Label
    Friend WithEvents 账套设置 As System.Windows.Forms.Label
    Friend WithEvents 修改密码 As System.Windows.Forms.Label
    Friend WithEvents 用户管理 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents 会计科目 As System.Windows.Forms.Label
    Friend WithEvents 启用账套 As System.Windows.Forms.Label
    Friend WithEvents 初始数据 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents 报表 As C1.Win.C1Command.C1TopicBar
    Friend WithEvents 固定资产结账 As System.Windows.Forms.Label

    ''' <summary>
    ''' Declared without New, so both stay Nothing until a form instance is assigned.
    ''' </summary>
    Friend Frm凭证录入 As Frm财务处理_记账凭证
    Friend Frm会计分录序时簿 As Frm财务处理_账簿
    ''' <summary>
    ''' Cmd and Myreader are shared by every method of the form.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Fields with New initializers are created before the constructor body runs.
    ''' </summary>
    Dim wc As New WebClient
    Dim Mysoftkey As New SoftKey

    ''' <summary>
    ''' InitializeComponent must run first, since the WithEvents fields are Nothing until it creates
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing when no container-managed component exists, and a false
        ' disposing value skips managed cleanup.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
