' Form-level state and lifetime for a C1RibbonForm: the constructor builds the designer controls
' and Dispose releases the components container. The fields hold flags, an item ID, text formats,
' fonts, pens, page and row counters and a PrintDocument, which the rest of the partial class can
' share.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Dim CopyRow As Short
    Dim DlgResult As Boolean
    Friend CellDoubleClick As Boolean

    Dim NoID As Integer

    Friend Sh As Boolean
    Friend CopyID As Boolean
    Friend Sys, Rpt As String
    Friend ItemID As Integer = 0
    ''' <summary>
    ''' These initializers run for each new form instance before the constructor body runs.
    ''' </summary>
    Dim LeftAlign As New StringFormat, RightAlign As New StringFormat, CenterAlign As New StringFormat  '文字排列
    Dim PageNo, RowBegin, ItemHeight As Integer
    Dim ColHeaderFont, ItemFont As Font '各字段字体
    Dim NewPage As Boolean
    Dim LinePen As New Pen(Color.Black, 0.25)   '打印图形
    Dim SpaceLine As New Pen(Color.Black, 0.5)   '打印图形

    Dim Frm打印预览 As Frm打印预览

    Dim Pd As Printing.PrintDocument
    Dim zy, kjkm, jf, df, hg, tms, zs As Short
    Dim Pline, PageCount, ItemCount As Short

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check skips disposal when no container was created, and the finalizer path
        ' (disposing False) leaves components alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
