' Maintains one row of the 会计科目 account table through a dialog whose mode comes from its caption:
' "新增科目" adds a row, any other caption edits the row whose code is OldCode. Load fills the
' category list and, when editing, the fields; choosing a category presets the debit/credit option
' from 科目类别. On OK, the length of the code is looked up in 科目级别 to get its level, and the parent
' is the shorter prefix one level up. Rows are then inserted or updated with SQL built from the
' fields. Descendants share the code as a prefix, so an edit also rewrites their full names and
' codes.
Imports System.Data.OleDb
Public Class Frm财务处理_科目明细
    ''' <summary>
    ''' Cmd and Myreader are reused by every handler, so each catch block closes Myreader if a
    ''' failure left it open.
    ''' </summary>
    Dim Cmd As OleDbCommand
    ''' <summary>
    ''' Category text preselected in the list when adding.
    ''' </summary>
    Friend SelTab As String
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Code of the row being edited: it is used to load the row, to find its descendants by prefix,
    ''' and to let the duplicate check accept the unchanged code.
    ''' </summary>
    Friend OldCode As String
    Private Sub Frmkmmx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ex As Exception
        Try
            Cmd = New OleDbCommand("SELECT 类别 FROM 科目类别", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                科目类别.Items.Add(Myreader("类别"))
            Loop
            Myreader.Close()
            ' Any caption other than "新增科目" is treated as edit mode.
            If Me.Text = "新增科目" Then
                科目类别.SelectedIndex = 科目类别.FindStringExact(SelTab)
            Else
                ' Setting SelectedIndex below fires 科目类别_SelectedIndexChanged, which presets the
                ' direction from the category. The row's own 借贷方向 is assigned after that, so the
                ' stored value wins.
                Cmd = New OleDbCommand("SELECT 科目代码,科目名称,类别,助记码,借贷方向,结算类科目,数量金额核算 FROM 会计科目 WHERE 科目代码='" & SqlText(OldCode) & "'", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                ' 借 is turned into "-1", which converts to True, and 贷 into "0", which converts to
                ' False; so 借 checks 借方 and 贷 checks 贷方.
                Do While Myreader.Read
                    科目代码.Text = Myreader("科目代码")
                    科目名称.Text = Myreader("科目名称")
                    助记码.Text = Myreader("助记码").ToString
                    科目类别.SelectedIndex = 科目类别.FindStringExact(Myreader("类别"))
                    借方.Checked = (Myreader("借贷方向").ToString.Replace("借", "-1").Replace("贷", "0"))
                    贷方.Checked = (Not 借方.Checked)
                    结算类科目.Checked = Myreader("结算类科目")
                    数量金额核算.Checked = Myreader("数量金额核算")
                Loop
                Myreader.Close()
            End If
        Catch ex
            If Not IsNothing(Myreader) AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message, vbOKOnly)
            Exit Sub
        End Try
    End Sub

    Private Sub 科目类别_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 科目类别.SelectedIndexChanged
        Dim ex As Exception
        Try
            Cmd = New OleDbCommand("SELECT 借贷方向 FROM 科目类别 WHERE 类别='" & SqlText(科目类别.Text) & "'", FrmLogin.SystemCon)
            ' A category with no row in 科目类别 gives Nothing and leaves both options unchanged. The
            ' scalar is run a second time to read its value.
            If Not IsNothing(Cmd.ExecuteScalar) Then
                借方.Checked = CBool(Cmd.ExecuteScalar.ToString.Replace("借", "-1").Replace("贷", "0"))
                贷方.Checked = Not (借方.Checked)
            End If
        Catch ex
            MsgBox(ex.Message, vbOKOnly)
            Exit Sub
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim ex As Exception
        Dim i As Int16
        Dim TmpStr As String
        Dim strKmqc As String
        Dim strT As Int16
        Try
            If True = (科目代码.Text = "") Then
                MsgBox("科目代码不能为空！", vbOKOnly + vbInformation)
                Exit Sub
            End If
            If True = (科目名称.Text = "") Then
                MsgBox("科目名称不能为空！", vbOKOnly + vbInformation)
                Exit Sub
            End If
            Cmd = New OleDbCommand("SELECT 科目代码 FROM 会计科目 WHERE 科目代码='" & SqlText(科目代码.Text) & "'", FrmLogin.SystemCon)
            ' The code is rejected when it exists under a code other than OldCode, so an edit may
            ' keep its own code. When adding, any existing code is refused.
            If Not (IsNothing(Cmd.ExecuteScalar)) And Cmd.ExecuteScalar <> OldCode Then
                MsgBox("科目代码""" & Cmd.ExecuteScalar & """已存在！", vbOKOnly + vbInformation)
                Exit Sub
            End If
            ' Only the length of the code decides its level; a length with no row in 科目级别 is
            ' refused. Each later test re-runs this scalar.
            Cmd = New OleDbCommand("SELECT 科目级别 FROM 科目级别 WHERE 科目长度=" & Len(科目代码.Text).ToString, FrmLogin.SystemCon)
            If True = (True = IsNothing(Cmd.ExecuteScalar)) Then
                MsgBox("科目长度错误！", vbOKOnly + vbInformation)
                Exit Sub
            End If
            If True = (Cmd.ExecuteScalar = 1) Then
                If Me.Text = "新增科目" Then
                    ' A top-level row gets no 上级代码, and its full name is just the name. The flags
                    ' are stored as CInt of a Boolean, so a checked box is saved as -1.
                    Cmd = New OleDbCommand("INSERT INTO 会计科目(科目代码,科目级别,科目名称,科目全称,类别,助记码,借贷方向,结算类科目,数量金额核算) VALUES ('" & SqlText(科目代码.Text) & "','1','" & SqlText(科目名称.Text) & "','" & SqlText(科目名称.Text) & "','" & SqlText(科目类别.Text) & "','" & SqlText(助记码.Text) & "','" & 借方.Checked.ToString.Replace("True", "借").Replace("False", "贷") & "','" & CInt(结算类科目.Checked).ToString & "','" & CInt(数量金额核算.Checked).ToString & "')", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                Else
                    i = Cmd.ExecuteScalar
                    ' This runs before any code is changed, because afterwards the rows would no
                    ' longer match OldCode%. The LIKE also returns the edited row itself.
                    Cmd = New OleDbCommand("SELECT ID,科目全称 FROM 会计科目 WHERE 科目代码 LIKE '" & SqlText(OldCode) & "%'", FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader
                    Dim j As Int16
                    Dim TmpStr2 As String
                    Do While Myreader.Read
                        j = 0
                        TmpStr = ""
                        ' The segment at index level−1 takes the new name, and all spaces inside
                        ' the other segments are removed. Example with level 1: "银行存款 - 工行"
                        ' renamed to "存款" builds "存款 - 工行 - ", and the last three characters are
                        ' then cut off.
                        For Each TmpStr2 In Myreader("科目全称").ToString.Split("-")
                            If j = i - 1 Then
                                TmpStr = TmpStr & 科目名称.Text & " - "
                            Else
                                TmpStr = TmpStr & TmpStr2.Replace(" ", "") & " - "
                            End If
                            j += 1
                        Next
                        Cmd = New OleDbCommand("UPDATE 会计科目 SET 科目全称='" & SqlText(TmpStr.Substring(0, Len(TmpStr) - 3)) & "' WHERE ID=" & Myreader("ID").ToString, FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                    Loop
                    Myreader.Close()
                    ' The row itself is updated first, and the next statement excludes the new
                    ' code so this row is not shifted again.
                    Cmd = New OleDbCommand("UPDATE 会计科目 SET 科目代码='" & SqlText(科目代码.Text) & "',科目名称='" & SqlText(科目名称.Text) & "',科目级别=1,类别='" & SqlText(科目类别.Text) & "',助记码='" & SqlText(助记码.Text) & "',借贷方向='" & 借方.Checked.ToString.Replace("True", "借").Replace("False", "贷") & "',结算类科目=" & CInt(结算类科目.Checked).ToString & ",数量金额核算=" & CInt(数量金额核算.Checked).ToString & " WHERE 科目代码='" & SqlText(OldCode) & "'", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                    ' Every row below OldCode, at any level, gets the new prefix on its code and
                    ' parent code. Example: new "1003", child "100201" → "1003" + RIGHT("100201", 2)
                    ' = "100301".
                    Cmd = New OleDbCommand("UPDATE 会计科目 SET 上级代码='" & SqlText(科目代码.Text) & "'+RIGHT(上级代码,LEN(上级代码)-LEN('" & SqlText(科目代码.Text) & "')),科目代码='" & SqlText(科目代码.Text) & "'+RIGHT(科目代码,LEN(科目代码)-LEN('" & SqlText(科目代码.Text) & "')) WHERE 科目代码 LIKE '" & SqlText(OldCode) & "%' AND 科目代码<>'" & SqlText(科目代码.Text) & "'", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                End If
            ElseIf True = (Cmd.ExecuteScalar > 1) Then
                ' strT holds the level of the new code, and it is used below to pick the segment
                ' of the full name to replace.
                strT = Cmd.ExecuteScalar
                strKmqc = ""
                ' The parent is found as the prefix one level shorter. Example: with level 1 of
                ' length 4 and level 2 of length 6, code "100201" is level 2, so the prefix uses
                ' length 4 and the parent is "1002".
                Cmd = New OleDbCommand("SELECT 科目代码 FROM 会计科目 WHERE 科目代码=LEFT('" & SqlText(科目代码.Text) & "',(SELECT 科目级别1.科目长度 FROM 科目级别 AS 科目级别1 WHERE 科目级别1.科目级别=(SELECT 科目级别2.科目级别 FROM 科目级别 AS 科目级别2 WHERE 科目级别2.科目长度=LEN('" & SqlText(科目代码.Text) & "'))-1))", FrmLogin.SystemCon)
                If True = IsNothing(Cmd.ExecuteScalar) Then
                    MsgBox("上级代码不存在！", vbOKOnly + vbInformation)
                    Exit Sub
                End If
                strKmqc = Cmd.ExecuteScalar
                If True = (Me.Text = "新增科目") Then
                    ' A count of 1 means only the parent matches its own prefix, so it has no
                    ' children yet.
                    Cmd = New OleDbCommand("SELECT Count(ID) FROM 会计科目 WHERE 科目代码 LIKE '" & SqlText(strKmqc) & "%'", FrmLogin.SystemCon)
                    If Cmd.ExecuteScalar = 1 Then
                        ' Cancelling stops here, before anything has been written.
                        If True = (MsgBox("如果" & strKmqc & "科目下设明细科目，它将升级为非明细科目，" & strKmqc & "所有业务将转移到" & 科目代码.Text & "代码中，确定进行如此修改？", vbOKCancel + vbInformation) = vbCancel) Then
                            Exit Sub
                        End If
                        ' SELECT TOP 1 over 会计科目 yields one row of constant expressions, since the
                        ' table holds at least the parent. The subqueries repeat the parent lookup
                        ' to fill 上级代码 and to build the full name as the parent's 科目全称 + " - " +
                        ' the name.
                        Cmd = New OleDbCommand("INSERT INTO 会计科目(科目代码,上级代码,科目级别,科目名称,科目全称,类别,助记码,借贷方向,结算类科目,数量金额核算) SELECT TOP 1 '" & SqlText(科目代码.Text) & "' AS 科目代码, (SELECT 会计科目2.科目代码 FROM 会计科目 AS 会计科目2 WHERE 会计科目2.科目代码=LEFT('" & SqlText(科目代码.Text) & "',(SELECT 科目级别1.科目长度 FROM 科目级别 AS 科目级别1 WHERE 科目级别1.科目级别=(SELECT 科目级别2.科目级别 FROM 科目级别 AS 科目级别2 WHERE 科目级别2.科目长度=LEN('" & SqlText(科目代码.Text) & "'))-1))) AS 上级代码, (SELECT 科目级别 FROM 科目级别 WHERE 科目长度=" & Len(科目代码.Text).ToString & ") AS 科目级别,'" & SqlText(科目名称.Text) & "' AS 科目名称,((SELECT 科目全称 FROM 会计科目 WHERE 科目代码=(SELECT 会计科目2.科目代码 FROM 会计科目 AS 会计科目2 WHERE 会计科目2.科目代码=LEFT('" & SqlText(科目代码.Text) & "',(SELECT 科目级别1.科目长度 FROM 科目级别 AS 科目级别1 WHERE 科目级别1.科目级别=(SELECT 科目级别2.科目级别 FROM 科目级别 AS 科目级别2 WHERE 科目级别2.科目长度=LEN('" & SqlText(科目代码.Text) & "'))-1))))+' - '+'" & SqlText(科目名称.Text) & "') AS 科目全称,'" & SqlText(科目类别.Text) & "' AS 类别,'" & SqlText(助记码.Text) & "' AS 助记码,'" & 借方.Checked.ToString.Replace("True", "借").Replace("False", "贷") & "' AS 借贷方向," & CInt(结算类科目.Checked).ToString & " AS 结算类科目," & CInt(数量金额核算.Checked).ToString & " AS 数量金额核算 FROM 会计科目 AS 会计科目1", FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                        ' Vouchers posted to the parent, which until now was the lowest level, are
                        ' moved to the new child code.
                        Cmd = New OleDbCommand("UPDATE 记账凭证 SET 科目代码='" & SqlText(科目代码.Text) & "' WHERE 科目代码='" & SqlText(strKmqc) & "'", FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                    Else
                        Cmd = New OleDbCommand("INSERT INTO 会计科目(科目代码,上级代码,科目级别,科目名称,科目全称,类别,助记码,借贷方向,结算类科目,数量金额核算) SELECT TOP 1 '" & SqlText(科目代码.Text) & "' AS 科目代码, (SELECT 会计科目2.科目代码 FROM 会计科目 AS 会计科目2 WHERE 会计科目2.科目代码=LEFT('" & SqlText(科目代码.Text) & "',(SELECT 科目级别1.科目长度 FROM 科目级别 AS 科目级别1 WHERE 科目级别1.科目级别=(SELECT 科目级别2.科目级别 FROM 科目级别 AS 科目级别2 WHERE 科目级别2.科目长度=LEN('" & SqlText(科目代码.Text) & "'))-1))) AS 上级代码, (SELECT 科目级别 FROM 科目级别 WHERE 科目长度=" & Len(科目代码.Text).ToString & ") AS 科目级别,'" & SqlText(科目名称.Text) & "' AS 科目名称,((SELECT 科目全称 FROM 会计科目 WHERE 科目代码=(SELECT 会计科目2.科目代码 FROM 会计科目 AS 会计科目2 WHERE 会计科目2.科目代码=LEFT('" & SqlText(科目代码.Text) & "',(SELECT 科目级别1.科目长度 FROM 科目级别 AS 科目级别1 WHERE 科目级别1.科目级别=(SELECT 科目级别2.科目级别 FROM 科目级别 AS 科目级别2 WHERE 科目级别2.科目长度=LEN('" & SqlText(科目代码.Text) & "'))-1))))+' - '+'" & SqlText(科目名称.Text) & "') AS 科目全称,'" & SqlText(科目类别.Text) & "' AS 类别,'" & SqlText(助记码.Text) & "' AS 助记码,'" & 借方.Checked.ToString.Replace("True", "借").Replace("False", "贷") & "' AS 借贷方向," & CInt(结算类科目.Checked).ToString & " AS 结算类科目," & CInt(数量金额核算.Checked).ToString & " AS 数量金额核算 FROM 会计科目 AS 会计科目1", FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                    End If
                Else '修改科目，与上面的方法相同。
                    ' Uses strT, the level of the new code, to choose which segment of each full
                    ' name takes the new name.
                    Cmd = New OleDbCommand("SELECT ID,科目全称 FROM 会计科目 WHERE 科目代码 LIKE '" & SqlText(OldCode) & "%'", FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader
                    Dim j As Int16
                    Dim TmpStr2 As String
                    Do While Myreader.Read
                        j = 0
                        TmpStr = ""
                        For Each TmpStr2 In Myreader("科目全称").ToString.Split("-")
                            If j = strT - 1 Then
                                TmpStr = TmpStr & 科目名称.Text & " - "
                            Else
                                TmpStr = TmpStr & TmpStr2.Replace(" ", "") & " - "
                            End If
                            j += 1
                        Next
                        Cmd = New OleDbCommand("UPDATE 会计科目 SET 科目全称='" & SqlText(TmpStr.Substring(0, Len(TmpStr) - 3)) & "' WHERE ID=" & Myreader("ID").ToString, FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                    Loop
                    Myreader.Close()
                    ' DLOOKUP works out 上级代码 and 科目级别 again from the new code. SqlText is applied
                    ' twice because the code sits in a literal nested inside the criteria string,
                    ' which is itself a literal: a'b becomes a''''b.
                    Cmd = New OleDbCommand("UPDATE 会计科目 SET 科目代码='" & SqlText(科目代码.Text) & "',上级代码 = DLOOKUP('科目代码','会计科目','科目代码=(SELECT 会计科目2.科目代码 FROM 会计科目 AS 会计科目2 WHERE 会计科目2.科目代码=LEFT(''" & SqlText(SqlText(科目代码.Text)) & "'',(SELECT 科目级别1.科目长度 FROM 科目级别 AS 科目级别1 WHERE 科目级别1.科目级别=(SELECT 科目级别2.科目级别 FROM 科目级别 AS 科目级别2 WHERE 科目级别2.科目长度=LEN(''" & SqlText(SqlText(科目代码.Text)) & "''))-1)))')" _
                    & ",科目级别=DLOOKUP('科目级别','科目级别','科目级别=(SELECT 科目级别 FROM 科目级别 WHERE 科目长度=LEN(''" & SqlText(SqlText(科目代码.Text)) & "''))')" _
                    & ",科目名称='" & SqlText(科目名称.Text) & "',类别='" & SqlText(科目类别.Text) & "',助记码='" & SqlText(助记码.Text) & "',借贷方向='" & 借方.Checked.ToString.Replace("True", "借").Replace("False", "贷") & "',结算类科目=" & CInt(结算类科目.Checked).ToString & ",数量金额核算=" & CInt(数量金额核算.Checked).ToString & " WHERE 科目代码='" & SqlText(OldCode) & "'", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                    ' Moves every descendant under the new prefix, the same way as for level 1.
                    Cmd = New OleDbCommand("UPDATE 会计科目 SET 上级代码='" & SqlText(科目代码.Text) & "'+RIGHT(上级代码,LEN(上级代码)-LEN('" & SqlText(科目代码.Text) & "')),科目代码='" & SqlText(科目代码.Text) & "'+RIGHT(科目代码,LEN(科目代码)-LEN('" & SqlText(科目代码.Text) & "')) WHERE 科目代码 LIKE '" & SqlText(OldCode) & "%' AND 科目代码<>'" & SqlText(科目代码.Text) & "'", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                End If
            End If
            ' This is set only after every statement has succeeded; each Exit Sub above leaves the
            ' dialog open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex
            ' Statements run before the exception stay applied, and the dialog stays open.
            If Not IsNothing(Myreader) AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message, vbOKOnly)
            Exit Sub
        End Try
    End Sub

    Private Sub 科目代码_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 科目代码.Enter, 助记码.Enter, 科目名称.Enter
        ' This handler is shared by the three text boxes and passes the handle of the box that got
        ' focus.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub

    Private Function SqlText(ByVal Value As String) As String
        ' Doubles single quotes so a value can sit inside a '...' SQL literal: a'b becomes a''b.
        Return Replace(Value, "'", "''")
    End Function

End Class
