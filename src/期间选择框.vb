' The period pickers of the ledger's filter dialogs ("yyyy年MM月"). The ledger reads their Text after the
' dialog has closed; Mono's DateTimePicker answers "" once its window is gone, so here Text is always the
' formatted Value.
Imports System.Data.OleDb

Public Class 期间选择框
    Inherits System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' The filters' period range (总账过滤, 明细账过滤, 多栏式明细账): from 启用期间 to the later of the last voucher
    ''' period and the current period; each picker shows the current period.
    ''' </summary>
    Friend Shared Sub 设期间范围(ByVal ParamArray 期间() As 期间选择框)
        Dim 起始, 当前, 终止 As Date
        Dim Cmd As New OleDbCommand("SELECT 启用期间,财务处理当前期间 FROM 账套设置", FrmLogin.SystemCon)
        Dim Myreader As OleDbDataReader = Cmd.ExecuteReader
        While Myreader.Read
            起始 = CDate(Myreader("启用期间"))
            当前 = CDate(Myreader("财务处理当前期间"))
        End While
        Myreader.Close()
        终止 = 当前
        ' 会计期间 is the number yyyy.MM (October is 2008.1).
        Cmd = New OleDbCommand("SELECT MAX(会计期间) FROM 记账凭证", FrmLogin.SystemCon)
        If Not IsDBNull(Cmd.ExecuteScalar) Then
            Dim 末期 As Double = Cmd.ExecuteScalar
            If DateSerial(Int(末期), Math.Round((末期 - Int(末期)) * 100), 1) > 终止 Then 终止 = DateSerial(Int(末期), Math.Round((末期 - Int(末期)) * 100), 1)
        End If
        For Each 框 As 期间选择框 In 期间
            框.MinDate = MinimumDateTime
            框.MaxDate = MaximumDateTime
            框.Value = 当前
            框.MinDate = 起始
            框.MaxDate = 终止
        Next
    End Sub

    Public Overrides Property Text() As String
        Get
            If Me.Format = DateTimePickerFormat.Custom Then Return Me.Value.ToString(Me.CustomFormat)
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = value
        End Set
    End Property
End Class
