' Sets up the form: the constructor builds the designer controls, and Dispose releases the
' designer's component container before the base form cleans up. The other declarations hold state
' shared across the partial class, including the menu command links and commands, a grid, OLE DB
' commands, readers, an adapter and tables, helper forms, and print settings such as string
' formats, pens, fonts and row and page counters. Helper forms declared with New are created each
' time this form is. The preview form field starts as Nothing until something assigns it.
Imports System.Data.OleDb
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm固定资产账表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' InitializeComponent must run here so the controls behind the WithEvents fields exist before
    ''' any other member uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added nothing that needs the container. It is
        ' only disposed when disposing is True, because a finalizer call must not reach other
        ' managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the form's own window and resources are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents C1CommandLink20 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink30 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink19 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1MainMenu1 As C1.Win.C1Command.C1MainMenu
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents 卡片 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 卡片页面设置 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 卡片打印 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 卡片预览 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink21 As C1.Win.C1Command.C1CommandLink

    Private Cmd As OleDbCommand
    Private Cmd1 As OleDbCommand
    Private Myreader As OleDbDataReader
    Private Myreader1 As OleDbDataReader
    Private Dv1 As New DataView
    Private MyTable As DataTable
    Private MxTable As DataTable
    ''' <summary>
    ''' As an Int16, this row index and the card counters below cannot go above 32767.
    ''' </summary>
    Private MxRowSel As Int16 = 0
    Private Adp As OleDbDataAdapter
    Private Frm过滤 As New Frm公共_过滤
    Private Frm固定资产变动情况表 As New Frm固定资产_变动情况表
    Private Frm固定资产增减表 As New Frm固定资产_增减表
    Private Frm固定资产明细账 As New Frm固定资产_明细账
    Private FilterTable As DataTable
    '对齐
    Private LeftAlign As New StringFormat
    Private RightAlign As New StringFormat
    Private CenterAlign As New StringFormat
    Public PageNo As Integer
    '起始列
    Public ColBegin As Integer
    '起始行
    Public RowBegin As Integer
    '行高
    Public LineHeight As Integer
    '行距
    Public LineSpace As Integer
    '分页行距
    Public SplitRow As Integer
    '结束行
    Public RowEnd As Integer
    '列标题字体(单据表体标头)
    Private ColHeaderFont As Font
    '单据项内容
    Private ItemFont As Font
    '是否要分页打印
    Private NewPage As Boolean
    ''' <summary>
    ''' LinePen draws at half the width of SpaceLine, 0.25 against 0.5 units.
    ''' </summary>
    Private LinePen As New Pen(Color.Black, 0.25F)
    Private Frm打印预览 As Frm打印预览
    '声明固定资产卡片打印
    Private Pd As Printing.PrintDocument
    Private SpaceLine As New Pen(Color.Black, 0.5F)
    '声明凭证页面设置
    Private PzPd As PrintDocument
    '声明卡片变量
    Private zy As Int16
    Private kjkm As Int16
    Private jf As Int16
    Private df As Int16
    Private hg As Int16
    '用于分页计算
    Private tms As Int16
    Private zs As Int16
    Private Pline As Int16
    '用于计算总页数
    Private PageCount As Int16
    '用于计算行高
    Private ItemHeight As Int16
    Private Split As Int16
    '用于定位鼠标的行号
    Private RowSel As Int16
    Private ItemNo As Int16
    Private Frm卡片 As New Frm固定资产_固定资产卡片
End Class
