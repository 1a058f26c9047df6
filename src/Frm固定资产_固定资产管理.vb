' Declares the shared state of a ribbon form for fixed-asset management: an OLE DB adapter,
' command builder, table and view for its data, and fonts, pens, string formats and paging
' counters for printing. The constructor only builds the designer controls, and Dispose releases
' the component container before the base form.
Imports System.Data.OleDb
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm固定资产_固定资产管理
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents C1CommandLink35 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink36 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink40 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 销章 As C1.Win.C1Command.C1Command
    Friend WithEvents 复制 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink41 As C1.Win.C1Command.C1CommandLink

    Dim Builder As OleDbCommandBuilder
    Friend Adp As OleDbDataAdapter         '适配器
    ''' <summary>
    ''' Created with the form, unlike MyTable, so the view exists before any table is assigned to
    ''' it.
    ''' </summary>
    Friend Dv1 As New DataView            '数据视图
    Friend MyTable As DataTable           '数据表
    Dim Cmd As OleDbCommand                '数据库命令
    Dim Cmd1 As OleDbCommand
    Dim Myreader As OleDbDataReader        '数据库阅读器

    Dim Frm过滤 As New Frm公共_过滤                '定制过滤
    Dim LeftAlign As New StringFormat            '文本左对齐
    Dim RightAlign As New StringFormat           '文本右对齐
    Dim CenterAlign As New StringFormat          '文本居中
    ''' <summary>
    ''' Public, unlike the other print fields, so code outside this class can read or set these
    ''' layout values.
    ''' </summary>
    Public PageNo, ColBegin, RowBegin, LineHeight, LineSpace, SplitRow, RowEnd As Integer
    Dim ColHeaderFont, ItemFont As Font
    Dim NewPage As Boolean                           '换页标志
    Dim LinePen As New Pen(Color.Black, 0.25)          '线的颜色和粗细
    Dim Frm打印预览 As Frm打印预览                     '打印预览窗体
    Dim Pd As System.Drawing.Printing.PrintDocument '纸张类型
    Dim SpaceLine As New Pen(Color.Black, 0.5)
    Dim PzPd As PrintDocument                   '打印对象
    Dim zy, kjkm, jf, df, hg, tms, zs As Short    '行号
    Dim Pline, PageCount, ItemHeight, Split, RowSel, ItemNo As Short '临时变量
    ''' <summary>
    ''' Created once per instance of this form, together with the filter form above.
    ''' </summary>
    Dim Frm卡片 As New Frm固定资产_固定资产卡片

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose, and only if the designer
        ' created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in both cases, including the finalizer path.
        MyBase.Dispose(disposing)
    End Sub
End Class
