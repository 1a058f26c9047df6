Imports System.Data.OleDb
Imports System.Text.RegularExpressions
''' <summary>
''' 工资公式：为每个数值型工资项目编辑计算公式（存于 工资项目.计算公式），公式由其他项目组成，如
''' “[基本工资]+[岗位工资]-[扣款合计]”。工资录入按工资项目的排序依次计算，算式交给脚本控件的 Eval。
''' </summary>
Public Class Frm工资管理_工资公式
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Holds the formula text of each numeric item, keyed by column name; edits stay here until
    ''' BtnOK writes them all back, so switching items in ListBox1 keeps unsaved text.
    ''' </summary>
    Dim 公式 As New Dictionary(Of String, String)
    ''' <summary>
    ''' Item whose formula is shown in RichTextBox1; empty until the first selection, so the first
    ''' SelectedIndexChanged has no previous text to save back.
    ''' </summary>
    Dim 当前项目 As String = ""

    ''' <summary>
    ''' 把公式中的每个 [项目] 换成 取值(项目) 的数值（空值为 0），再由 Script.Eval 算出结果。
    ''' </summary>
    Friend Shared Function 计算(ByVal 计算公式 As String, ByVal 取值 As Func(Of String, Object), ByVal Script As AxMSScriptControl.AxScriptControl) As Double
        ' The pattern captures the name inside each pair of square brackets. For example, with
        ' values 3000 and null, "[基本工资]+[岗位工资]" becomes "(3000.0)+(0.0)". Non-numeric or missing
        ' values count as 0.
        Dim 算式 As String = Regex.Replace(计算公式, "\[([^\]]*)\]", Function(m As Match)
                                                                      Dim v As Object = 取值(m.Groups(1).Value)
                                                                      Dim d As Double = 0
                                                                      If Not IsNothing(v) AndAlso Not IsDBNull(v) AndAlso IsNumeric(v) Then d = CDbl(v)
                                                                      ' Invariant culture keeps "." as the decimal
                                                                      ' separator whatever the system locale is. The
                                                                      ' parentheses keep a negative value valid: "[a]-[b]"
                                                                      ' with b = -5 gives "(…)-(-5.0)".
                                                                      Return "(" & d.ToString("0.0###############", Globalization.CultureInfo.InvariantCulture) & ")"
                                                                  End Function)
        ' Any error from Eval, or a non-numeric result, is thrown to the caller. BtnOK relies on
        ' this to detect bad formulas.
        Return CDbl(Script.Eval(算式))
    End Function

    Private Sub Frm工资公式_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cmd = New OleDbCommand("SELECT 列名,数据类型,计算公式 FROM 工资项目 ORDER BY 排序", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                ' Only 实数 and 整数 items get formulas. 人事项目 items go only into ListBox2, so formulas
                ' can reference them but they cannot have formulas of their own. The `& ""` turns
                ' a null formula into empty text.
                If Myreader("数据类型") = "实数" Or Myreader("数据类型") = "整数" Then
                    ListBox1.Items.Add(Myreader("列名"))
                    公式(Myreader("列名")) = Myreader("计算公式") & ""
                End If
                If Myreader("数据类型") = "实数" Or Myreader("数据类型") = "整数" Or Myreader("数据类型") = "人事项目" Then
                    ListBox2.Items.Add(Myreader("列名"))
                End If
            End While
            Myreader.Close()
            ' Selecting the first item raises SelectedIndexChanged, which loads that item's
            ' formula into the editor.
            If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            ' Saves the editor text of the item being left before the editor shows the newly
            ' selected item.
            If 当前项目 <> "" Then 公式(当前项目) = RichTextBox1.Text.Trim
            当前项目 = ListBox1.GetItemText(ListBox1.SelectedItem)
            LblItem.Text = 当前项目 & " ="
            RichTextBox1.Text = 公式(当前项目)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '双击可引用的项目，把 [项目] 插入光标处
    Private Sub ListBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.DoubleClick
        Try
            If ListBox2.SelectedIndex <> -1 Then
                RichTextBox1.SelectedText = "[" & ListBox2.GetItemText(ListBox2.SelectedItem) & "]"
                RichTextBox1.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub S_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S1.Click, S2.Click, S3.Click, S4.Click, S5.Click, S6.Click
        Try
            ' S1 to S6 share this handler, and each one inserts its own caption at the cursor,
            ' replacing any selected text.
            RichTextBox1.SelectedText = sender.Text
            RichTextBox1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        ' Clears only the editor. The dictionary still holds the old text until another item is
        ' selected or OK saves the empty text, which means the item has no formula.
        RichTextBox1.Clear()
    End Sub

    '检验每个公式（引用的项目必须存在，算式能算出结果）后写回 工资项目
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' The shown formula reaches the dictionary only on a selection change, so it is saved
            ' here before validation.
            If 当前项目 <> "" Then 公式(当前项目) = RichTextBox1.Text.Trim
            Dim Script As New AxMSScriptControl.AxScriptControl
            For Each Item As String In ListBox1.Items
                If 公式(Item) = "" Then Continue For
                Dim 错误项目 As String = ""
                Try
                    计算(公式(Item), Function(n As String)
                                       ' During validation every reference evaluates to 1, so only
                                       ' the syntax is tested. Any name not listed in ListBox2 is
                                       ' recorded; if there are several, the last one found is
                                       ' kept.
                                       If ListBox2.FindStringExact(n) = -1 Then 错误项目 = n
                                       Return 1
                                   End Function, Script)
                Catch ex As Exception
                    ' When an unknown name was recorded, the Eval error is ignored and the unknown
                    ' name is reported below instead. Only when all names are known is the failure
                    ' treated as a syntax error.
                    If 错误项目 = "" Then
                        MsgBox("项目""" & Item & """的公式有误：" & ex.Message, MsgBoxStyle.Exclamation)
                        ' Selecting the item raises SelectedIndexChanged, which saves the editor
                        ' text and shows the faulty formula for correction.
                        ListBox1.SelectedItem = Item
                        Exit Sub
                    End If
                End Try
                If 错误项目 <> "" Then
                    MsgBox("项目""" & Item & """的公式中，工资项目""" & 错误项目 & """不存在！", MsgBoxStyle.Exclamation)
                    ListBox1.SelectedItem = Item
                    Exit Sub
                End If
            Next
            ' Writing starts only after every formula has passed, so one bad formula leaves 工资项目
            ' unchanged. Empty formulas are stored as empty text, which 工资录入 excludes through
            ' 计算公式<>''.
            For Each Item As String In ListBox1.Items
                Cmd = New OleDbCommand("UPDATE 工资项目 SET 计算公式=? WHERE 列名=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@计算公式", 公式(Item))
                Cmd.Parameters.AddWithValue("@列名", Item)
                Cmd.ExecuteNonQuery()
            Next
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RichTextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
