' Builds the formula text for a report cell. Each tab builds one piece: an ACCT account-range
' fetch, a GETSHEET reference to a cell in another report, or a function call. Each piece, and
' each operator button's caption, is inserted at the caret of RichTextBox1. Load fills the report
' list and sets both combo boxes to their first item. OK only sets the dialog result.
Imports System.Data.OleDb
Public Class Frm报表_公式
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Private Sub Frm报表_公式_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The shared connection must already be open, since ExecuteReader throws otherwise;
            ' the catch then shows the message.
            Cmd = New OleDb.OleDbCommand("SELECT 报表名称 FROM 报表", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read = True
                ' The report whose name equals the main report window's caption is skipped, so the
                ' list holds only other reports.
                If Myreader("报表名称") <> Frm报表_主窗体.Text Then Listreportname.Items.Add(Myreader("报表名称"))
            Loop
            Myreader.Close()
            ' The type always starts on its first item, and the formula text keeps its selection.
            取数类型.SelectedIndex = 0
            FunctionList.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '科目选择
    Private Sub 科目_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 终止科目.ModalButtonClick, 起始科目.ModalButtonClick
        Dim 科目 As Frm财务处理_会计科目
        Try
            科目 = New Frm财务处理_会计科目
            If 科目.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' sender is whichever account box was clicked. Its text becomes the first 15
                ' characters of the chosen node, trailing spaces trimmed. A shorter node text or
                ' no selected node throws, and the catch reports it.
                sender.text = 科目.TreeView1.SelectedNode.Text.Substring(0, 15).TrimEnd(" ")       '选择科目，双击鼠标，返回科目代码          
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '填上公式命令按钮
    Private Sub 填上公式_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 填上公式.Click
        Try
            Dim s As Integer = RichTextBox1.SelectionStart
            Dim str As String = ""
            Dim l As Boolean
            Select Case TabControl1.SelectedIndex
                Case 0
                    l = True
                    ' This parses as (Text = "") = True, so it is a plain empty check.
                    If 起始科目.Text = "" = l Then
                        MsgBox("起始科目不能为空！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    ElseIf 终止科目.Text = "" = l Then
                        MsgBox("终止科目不能为空！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' The type code is the text before the first space. With periods 1 and 3, type
                    ' "XY rest" and accounts 1001 to 1002, this gives
                    ' ACCT("<year>,1,3,XY,1001:1002"). Type text without a space makes Substring
                    ' throw.
                    str = "ACCT(" & """" & 年度.Text & "," & 起始期间.Text & "," & 截止期间.Text & "," & 取数类型.Text.Substring(0, 取数类型.Text.IndexOf(" ")) & "," & 起始科目.Text & ":" & 终止科目.Text & """" & ")"
                Case 1
                    If TxtCellName.Text = "" Then
                        MsgBox("单元名称不能为空！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' For report R and cell b3, this gives GETSHEET("R!B3").
                    str = "GETSHEET(" & """" & Listreportname.GetItemText(Listreportname.SelectedItem) & "!" & TxtCellName.Text.ToUpper & """" & ")"
                Case 2
                    If TxtFunction.Text = "" Then
                        MsgBox("函数参数不能为空！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    str = FunctionList.GetItemText(FunctionList.SelectedItem) & "(" & TxtFunction.Text & ")"
            End Select
            ' This replaces any selected text. Adding the inserted length to the saved start puts
            ' the caret just after the new text.
            RichTextBox1.SelectedText = str
            RichTextBox1.Focus()
            RichTextBox1.SelectionStart = s + str.Length
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    '按确定按钮
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub S_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S6.Click, S5.Click, S4.Click, S3.Click, S2.Click, S1.Click
        Try
            Dim s As Integer = RichTextBox1.SelectionStart
            ' Buttons S1 to S6 insert their own caption text, placing the caret in the same way as
            ' the formula button.
            RichTextBox1.SelectedText = sender.text
            RichTextBox1.Focus()
            RichTextBox1.SelectionStart = s + sender.text.Length
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '消除公式
    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        RichTextBox1.Clear()
    End Sub

    '切换输入法

    Private Sub RichTextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.Enter, 年度.Enter, TxtCellName.Enter, TxtFunction.Enter, 起始科目.Enter, 终止科目.Enter
        ' The focused box's window handle is passed on so FrmMdi can switch the input method.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub
End Class
