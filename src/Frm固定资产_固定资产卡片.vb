' Defines a ribbon-style form that holds the fields and disposal logic for a fixed-asset card. It
' declares drop-down selectors, numeric text boxes, ribbon commands and labels, all as WithEvents
' fields so handlers can bind to them with Handles clauses. It also declares OleDb command and
' reader fields, an ID string and two Boolean flags. For printing it prepares three StringFormat
' objects, a thin black pen, a preview form reference and a PrintDocument. The constructor only
' calls InitializeComponent, so the controls exist once construction finishes.
Imports System.Data.OleDb
Imports System.Drawing.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm固定资产_固定资产卡片
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, and components stays Nothing when no
        ' container components were added, so both conditions are checked.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both the explicit and the finalizer path, so the base form always releases
        ' its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Until InitializeComponent assigns these fields they are Nothing, and Handles clauses attach
    ''' only once each field is set.
    ''' </summary>
    Friend WithEvents 折旧方法 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 累计折旧科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 固定资产科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 使用部门 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 折旧费用科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 使用状态 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 减值准备 As C1.Win.C1Input.C1TextBox
    Friend WithEvents 净值 As C1.Win.C1Input.C1TextBox
    Friend WithEvents 工作量单位 As C1.Win.C1Input.C1TextBox
    Friend WithEvents 净额 As C1.Win.C1Input.C1TextBox
    Friend WithEvents 已使用期间数 As C1.Win.C1Input.C1TextBox
    Friend WithEvents 累计折旧 As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' Each C1CommandLink places a C1Command on a ribbon or menu surface.
    ''' </summary>
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 页面设置 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 附属设备 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 新增 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Label1 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label3 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label2 As C1.Win.C1Input.C1Label
    Friend WithEvents LblDate As C1.Win.C1Input.C1Label
    Friend WithEvents Lbl预计使用期数 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label12 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label11 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label10 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label9 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label8 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label7 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label6 As C1.Win.C1Input.C1Label
    Friend WithEvents LblStyle As C1.Win.C1Input.C1Label
    Friend WithEvents Lbl已使用期数 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label22 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label21 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label20 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label19 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label18 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label17 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label16 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label15 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label25 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label24 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label23 As C1.Win.C1Input.C1Label

    ''' <summary>
    ''' These are shared by any method that queries the database, so a reader left open keeps its
    ''' connection busy for later commands.
    ''' </summary>
    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    ''' <summary>
    ''' Friend lets other code in the same assembly read or set this value.
    ''' </summary>
    Friend ID As String
    Private DlgOK As Boolean
    Private HasChange As Boolean
    ''' <summary>
    ''' These are created with default settings, so any alignment is applied after construction.
    ''' </summary>
    Private LeftAlign As New System.Drawing.StringFormat
    Private RightAlign As New System.Drawing.StringFormat
    Private CenterAlign As New System.Drawing.StringFormat
    ''' <summary>
    ''' The width of 0.25 is measured in the drawing surface's current page units.
    ''' </summary>
    Private LinePen As New Pen(Color.Black, 0.25)
    Private Frm打印预览 As Frm打印预览
    ''' <summary>
    ''' This field and the preview form stay Nothing until something assigns them.
    ''' </summary>
    Private Pd As PrintDocument

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
