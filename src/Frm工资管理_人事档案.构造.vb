' Declares the state behind a ribbon form: its command fields, OleDb data-access objects, data
' tables and views, print-layout values and find flags. The constructor only calls
' InitializeComponent, and Dispose releases the components container before handing off to the
' base form.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm工资管理_人事档案
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these ribbon commands and links through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents C1CommandLink34 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 批量导出相片 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink35 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink36 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 页面设置 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 查找和替换 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink37 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 档案表 As C1.Win.C1Command.C1Command
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents 公式更新 As C1.Win.C1Command.C1Command
    Friend WithEvents 资料表 As C1.Win.C1Command.C1Command

    Dim HasChange As Boolean
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Dim Adp As OleDbDataAdapter
    ''' <summary>
    ''' Friend, so other classes in the same assembly can read these tables and the view directly.
    ''' </summary>
    Friend MyTable As DataTable
    Friend DvTable As DataTable
    Dim DSTree As DataSet
    Friend Dv1 As DataView
    Dim Sub_TreeNode As String
    Dim Formula As String
    Dim FrmImport As Frm公共_导入
    Dim Cols As DataColumnCollection
    Dim MyCol As DataColumn
    ''' <summary>
    ''' These New initializers run once per form instance, before the constructor body, so both
    ''' dialogs exist before InitializeComponent runs.
    ''' </summary>
    Dim NewFilter As New Frm公共_过滤
    Dim LeftAlign As New Drawing.StringFormat '用于左对齐
    Dim RightAlign As New Drawing.StringFormat '用于右对齐
    Dim CenterAlign As New Drawing.StringFormat '用于居中
    Dim PageNo As Integer  '当前页数
    Dim ColBegin As Integer '起始列
    Dim RowBegin As Integer '起始行
    Dim LineHeight As Integer '行高
    Dim LineSpace As Integer '行距
    Dim SplitRow As Integer '分页行
    Dim ColHeaderFont As Font
    Dim ItemFont As Font
    Dim NewPage As Boolean
    Dim Frm打印预览 As Frm打印预览
    Dim LinePen As New Pen(Color.Black, 0.25F)
    Dim NewFind As New Frm公共_查找和替换
    ''' <summary>
    ''' Int16 caps these indexes at 32767, so a row or column index above that cannot be stored.
    ''' </summary>
    Dim FindRowIndex, FindColIndex As Int16
    Dim Find As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call (disposing True) that finds
        ' it non-null; otherwise only the base cleanup runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
