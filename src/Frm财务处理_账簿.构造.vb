' Declares the shared state of a ledger form: disposal of its designer components, the database
' command and reader fields, the filter and report dialogs, the filter values held as Friend
' strings, and the fonts, pens and counters used while printing. The constructor only builds the
' designer controls, so every other field starts at its declared initial value.
Imports System.Windows.Forms.MessageBox
Imports System.Data.OleDb
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only when disposing is true, but the base Dispose call
        ' runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Dim Dv1 As New DataView
    Friend MyTable As DataTable
    Dim MxTable As New DataTable
    Dim Cmd As OleDbCommand
    Dim cmd1 As OleDbCommand
    Dim Myreader As OleDbDataReader
    Dim Myreader1 As OleDbDataReader
    ''' <summary>
    ''' Each dialog field holds one instance created when this form is constructed, not each time it
    ''' is used.
    ''' </summary>
    Dim Frm总账过滤 As New Frm财务处理_总账过滤
    Dim Frm多栏式明细账 As New Frm财务处理_多栏式明细账
    Dim Frm试算平衡 As New Frm财务处理_试算平衡
    Dim Frm凭证汇总 As New Frm财务处理_凭证汇总
    Dim Frm凭证过滤 As New Frm财务处理_凭证过滤
    Dim Frm明细账过滤 As New Frm财务处理_明细账过滤
    Dim Frm科目日报 As New Frm财务处理_科目日报
    Dim MxRowSel As Int16 = 0
    Dim BatchPrt As Boolean = False
    Friend BeginDate As String
    Friend EndDate As String
    Friend BeginKm As String
    Friend EndKm As String
    Friend Kmjb As String
    Friend KmCheck As String
    Dim LeftAlign As New StringFormat
    Dim RightAlign As New StringFormat
    Dim CenterAlign As New StringFormat
    Public PageNo As Integer
    Public ColBegin As Integer
    Public RowBegin As Integer
    Public LineHeight As Integer
    Public LineSpace As Integer
    Public SplitRow As Integer
    Public RowEnd As Integer
    Private ColHeaderFont As Font
    Private ItemFont As Font
    Private NewPage As Boolean
    Private LinePen As New Pen(Color.Black, 0.25)
    Private Frm打印预览 As Frm打印预览

    '凭证打印累增变量
    Dim Pd As PrintDocument
    Dim SpaceLine As New Pen(Color.Black, 0.5)
    Dim PzPd As PrintDocument
    ''' <summary>
    ''' These print-layout counters are Int16, so each one holds at most 32767.
    ''' </summary>
    Dim zy As Int16
    Dim kjkm As Int16
    Dim jf As Int16
    Dim df As Int16
    Dim hg As Int16
    Dim tms As Int16
    Dim zs As Int16
    Dim Pline As Int16
    Dim PageCount As Int16
    Dim ItemHeight As Int16
    Dim Split As Int16
    Dim RowSel As Int16
    Dim ItemNo As Int16

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
