' Drives a fixed-asset card form: choosing an asset category fills its unit, period count,
' accounts and depreciation method and proposes the next card code, the account pickers fill the
' three account boxes, and saving writes the card. The first two characters of the form caption
' pick the save mode: 新增 and 复制 insert a row, 修改 updates the row whose key is held in ID, and 变动
' adds a new change row. All queries share the Cmd and Myreader members and the open
' FrmLogin.SystemCon connection. Each account box keeps the account code in Value and shows the
' full name in Text, and saving writes Value.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports VB = Microsoft.VisualBasic
Partial Public Class Frm固定资产_固定资产卡片
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Opens the shared picker with the clicked control's name as caption and copies the chosen
    ''' item into that control. It then reads the category row named by 资产类别.Text and fills the card
    ''' from it. Any exception is caught and discarded with no message, so the fields keep whatever
    ''' was filled before the failure.
    ''' </summary>
    Private Sub 资产类别_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 资产类别.ModalButtonClick
        Dim Newfrm As Frm公共_基础资料, 卡片编码 As String
        Try
            Newfrm = New Frm公共_基础资料
            Newfrm.Text = sender.name
            If Newfrm.ShowDialog = DialogResult.OK Then
                sender.Text = Newfrm.ListBox1.GetItemText(Newfrm.ListBox1.SelectedItem)
                sender.value = Newfrm.ListBox1.GetItemText(Newfrm.ListBox1.SelectedItem)
                ' Each IIF yields an empty string for an account column that is empty, and NULL in
                ' 资产编码 when the category has no prefix. Otherwise 资产编码 is the largest existing
                ' asset code starting with that prefix, or NULL when no code starts with it.
                Cmd = New OleDbCommand("SELECT 项目名称,计量单位,预计使用期数,固定资产科目,IIF(固定资产科目='','',(SELECT 科目代码+' '+科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目)) AS 固定资产科目全称,累计折旧科目,IIF(累计折旧科目='','',(SELECT 科目代码+' '+科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目)) AS 累计折旧科目全称,折旧方法,卡片编码前缀,卡片编码位数,IIF(卡片编码前缀='',NULL,(SELECT MAX(资产编码) FROM 固定资产 WHERE LEFT(资产编码,LEN(卡片编码前缀))=卡片编码前缀)) AS 资产编码 FROM 资产类别 WHERE 项目名称=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", 资产类别.Text)
                Myreader = Cmd.ExecuteReader()
                While Myreader.Read()
                    计量单位.Text = Myreader.Item("计量单位")
                    预计使用期数.Text = Myreader.Item("预计使用期数")
                    固定资产科目.Value = Myreader.Item("固定资产科目")
                    固定资产科目.Text = Myreader.Item("固定资产科目全称")
                    累计折旧科目.Value = Myreader.Item("累计折旧科目")
                    累计折旧科目.Text = Myreader.Item("累计折旧科目全称")
                    折旧方法.Text = Myreader.Item("折旧方法")
                    If Not 资产编码.Enabled Then
                        ' 变动 keeps the asset's code.
                    ElseIf Myreader.Item("卡片编码前缀") <> "" Then
                        ' With no code yet under the prefix, the new code pads the prefix to
                        ' 卡片编码位数 characters and ends in 1. Prefix "ZC" with 6 digits gives 6-2-1 =
                        ' 3 zeros, so "ZC0001".
                        If IsDBNull(Myreader.Item("资产编码")) Then
                            资产编码.Text = Myreader.Item("卡片编码前缀").ToString + VB.StrDup(Myreader.Item("卡片编码位数") - Len(Myreader.Item("卡片编码前缀")) - 1, "0") + "1"
                        Else
                            卡片编码 = Myreader.Item("资产编码").ToString.Replace(Myreader.Item("卡片编码前缀").ToString, "").TrimStart("0")
                            ' A numeric remainder is increased by one and padded again: "41" with
                            ' 6 digits and prefix "ZC" gives 6-2-2 = 2 zeros plus 42, so "ZC0042".
                            ' A non-numeric remainder leaves only the prefix for the user to
                            ' complete.
                            If IsNumeric(卡片编码) Then
                                资产编码.Text = Myreader.Item("卡片编码前缀").ToString + VB.StrDup(Myreader.Item("卡片编码位数") - Len(Myreader.Item("卡片编码前缀")) - Len(卡片编码), "0") + CStr(CInt(卡片编码) + 1)
                            Else
                                资产编码.Text = Myreader.Item("卡片编码前缀").ToString
                            End If
                        End If
                    Else
                        资产编码.Text = ""
                    End If
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves the fixed-asset, accumulated-depreciation and depreciation-expense
    ''' account boxes, and sender is whichever of them was clicked.
    ''' </summary>
    Private Sub 科目_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 累计折旧科目.ModalButtonClick, 固定资产科目.ModalButtonClick, 折旧费用科目.ModalButtonClick
        Try
            Dim newfrm As Frm财务处理_会计科目 = New Frm财务处理_会计科目
            newfrm.LowItem = True
            If newfrm.ShowDialog = DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 科目代码,科目全称 FROM 会计科目 WHERE 科目代码=?", FrmLogin.SystemCon)
                ' The account code is the node text before its first space, so "1601 固定资产" gives
                ' "1601". A node text without a space makes Substring throw, and the catch shows
                ' that message.
                Cmd.Parameters.AddWithValue("?", newfrm.TreeView1.SelectedNode.Text.Substring(0, newfrm.TreeView1.SelectedNode.Text.IndexOf(" ")))
                Myreader = Cmd.ExecuteReader()
                While Myreader.Read()
                    ' Text gets the account's full name and value gets its code.
                    sender.Text = Myreader.Item("科目全称")
                    sender.value = Myreader.Item("科目代码")
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 保存_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 保存.Click
        Try
            ' DataIsOK stays True, so each check below fires exactly when its field is empty and
            ' stops the save at the first empty field.
            Dim DataIsOK As Boolean = True
            If DataIsOK = (资产编码.Text = "") Then
                MsgBox("资产编码不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (资产名称.Text = "") Then
                MsgBox("资产名称不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (资产类别.Text = "") Then
                MsgBox("资产类别不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (变动方式.Text = "") Then
                MsgBox("变动方式不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (经济用途.Text = "") Then
                MsgBox("经济用途不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (计量单位.Text = "") Then
                MsgBox("计量单位不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (存放地点.Text = "") Then
                MsgBox("存放地点不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (固定资产科目.Text = "") Then
                MsgBox("固定资产科目不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (累计折旧科目.Text = "") Then
                MsgBox("累计折旧科目不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (折旧方法.Text = "") Then
                MsgBox("折旧方法不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (折旧费用科目.Text = "") Then
                MsgBox("折旧费用科目不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (使用部门.Text = "") Then
                MsgBox("使用部门不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If DataIsOK = (使用状态.Text = "") Then
                MsgBox("使用状态不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The caption prefix chooses the write. A caption matching none of these four cases
            ' writes nothing but still reaches the success message.
            Select Case Me.Text.Substring(0, 2)
                Case "新增"
                    ' 备注 is the literal '新增', so the query has one placeholder fewer than its
                    ' column list.
                    Cmd = New OleDbCommand("INSERT INTO 固定资产(会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,期初累计折旧,累计折旧,预计净残值,预计使用期数,期初已使用期间数,已使用期间数,开始使用日期,固定资产科目,累计折旧科目,折旧方法,工作量单位,减值准备,折旧费用科目,使用部门,使用状态,制单人,审核人) VALUES (?,'新增',?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                    ' 会计期间 is the change date formatted as year, dot, two-digit month. 期初累计折旧 and
                    ' 期初已使用期间数 are passed twice, so the current figures start at the opening ones.
                    For Each 参数值 As Object In New Object() {Format(CDate(变动日期.Value), "yyyy.MM"), 资产编码.Text, 资产名称.Text, 变动日期.Text, 资产类别.Text, 变动方式.Text, 经济用途.Text, 计量单位.Text, 数量.Text, 存放地点.Text, 原值.Text, 期初累计折旧.Text, 期初累计折旧.Text, 预计净残值.Text, 预计使用期数.Text, 期初已使用期间数.Text, 期初已使用期间数.Text, 开始使用日期.Text, 固定资产科目.Value.ToString, 累计折旧科目.Value.ToString, 折旧方法.Text, 工作量单位.Text, 减值准备.Text, 折旧费用科目.Value.ToString, 使用部门.Value.ToString, 使用状态.Text, 制单人.Text, 审核人.Text}
                        ' OleDb fills ? placeholders by position, so the array order must match
                        ' the VALUES list exactly. All 28 values are bound under the same name
                        ' "?".
                        Cmd.Parameters.AddWithValue("?", 参数值)
                    Next
                    Cmd.ExecuteNonQuery()
                Case "复制"
                    ' A copy keeps the source card's fields, so the code is checked for uniqueness
                    ' first. ExecuteScalar returns Nothing when no row matches.
                    Cmd = New OleDbCommand("SELECT 资产编码 FROM 固定资产 WHERE 资产编码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", 资产编码.Text)
                    If Not IsNothing(Cmd.ExecuteScalar()) Then
                        MsgBox("资产编码已存在，请重设！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    Else
                        ' Same insert as 新增 once the code is known to be new.
                        Cmd = New OleDbCommand("INSERT INTO 固定资产(会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,期初累计折旧,累计折旧,预计净残值,预计使用期数,期初已使用期间数,已使用期间数,开始使用日期,固定资产科目,累计折旧科目,折旧方法,工作量单位,减值准备,折旧费用科目,使用部门,使用状态,制单人,审核人) VALUES (?,'新增',?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                        For Each 参数值 As Object In New Object() {Format(CDate(变动日期.Value), "yyyy.MM"), 资产编码.Text, 资产名称.Text, 变动日期.Text, 资产类别.Text, 变动方式.Text, 经济用途.Text, 计量单位.Text, 数量.Text, 存放地点.Text, 原值.Text, 期初累计折旧.Text, 期初累计折旧.Text, 预计净残值.Text, 预计使用期数.Text, 期初已使用期间数.Text, 期初已使用期间数.Text, 开始使用日期.Text, 固定资产科目.Value.ToString, 累计折旧科目.Value.ToString, 折旧方法.Text, 工作量单位.Text, 减值准备.Text, 折旧费用科目.Value.ToString, 使用部门.Value.ToString, 使用状态.Text, 制单人.Text, 审核人.Text}
                            Cmd.Parameters.AddWithValue("?", 参数值)
                        Next
                        Cmd.ExecuteNonQuery()
                    End If
                Case "修改"
                    ' Rewrites every column of the row whose key is ID, including 资产编码, but leaves
                    ' 备注 as it was.
                    Cmd = New OleDbCommand("UPDATE 固定资产 SET 会计期间=?,资产编码=?,资产名称=?,变动日期=?,资产类别=?,变动方式=?,经济用途=?,计量单位=?,数量=?,存放地点=?,原值=?,期初累计折旧=?,累计折旧=?,预计净残值=?,预计使用期数=?,期初已使用期间数=?,已使用期间数=?,开始使用日期=?,固定资产科目=?,累计折旧科目=?,折旧方法=?,工作量单位=?,减值准备=?,折旧费用科目=?,使用部门=?,使用状态=?,制单人=?,审核人=? WHERE ID=?", FrmLogin.SystemCon)
                    ' Unlike the inserts, the dates go in as Date values and the amounts as the
                    ' controls' Value. Opening and current depreciation and period counts are both
                    ' reset to the opening figures, and ID goes last to match WHERE ID=?.
                    For Each 参数值 As Object In New Object() {Format(CDate(变动日期.Value), "yyyy.MM"), 资产编码.Text, 资产名称.Text, CDate(变动日期.Text).Date, 资产类别.Text, 变动方式.Text, 经济用途.Text, 计量单位.Text, 数量.Text, 存放地点.Text, 原值.Value.ToString, 期初累计折旧.Value.ToString, 期初累计折旧.Value.ToString, 预计净残值.Value.ToString, 预计使用期数.Text, 期初已使用期间数.Text, 期初已使用期间数.Text, CDate(开始使用日期.Text).Date, 固定资产科目.Value.ToString, 累计折旧科目.Value.ToString, 折旧方法.Text, 工作量单位.Text, 减值准备.Value.ToString, 折旧费用科目.Value.ToString, 使用部门.Value.ToString, 使用状态.Text, 制单人.Text, 审核人.Text, ID}
                        Cmd.Parameters.AddWithValue("?", 参数值)
                    Next
                    Cmd.ExecuteNonQuery()
                Case "变动"
                    ' A change adds a new row marked '变动' and keeps the earlier row. The shown 累计折旧
                    ' and 已使用期间数 are the row's opening figures too: 计提折旧 adds only the
                    ' depreciation of later periods to them.
                    Cmd = New OleDbCommand("INSERT INTO 固定资产(会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,期初累计折旧,累计折旧,预计净残值,预计使用期数,期初已使用期间数,已使用期间数,开始使用日期,固定资产科目,累计折旧科目,折旧方法,工作量单位,减值准备,折旧费用科目,使用部门,使用状态,制单人,审核人) VALUES (?,'变动',?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                    ' Same 28 parameters in the same order as the 新增 insert, except that the
                    ' current 累计折旧 and 已使用期间数 stand in for the opening ones.
                    For Each 参数值 As Object In New Object() {Format(CDate(变动日期.Value), "yyyy.MM"), 资产编码.Text, 资产名称.Text, 变动日期.Text, 资产类别.Text, 变动方式.Text, 经济用途.Text, 计量单位.Text, 数量.Text, 存放地点.Text, 原值.Text, 累计折旧.Text, 累计折旧.Text, 预计净残值.Text, 预计使用期数.Text, 已使用期间数.Text, 已使用期间数.Text, 开始使用日期.Text, 固定资产科目.Value.ToString, 累计折旧科目.Value.ToString, 折旧方法.Text, 工作量单位.Text, 减值准备.Text, 折旧费用科目.Value.ToString, 使用部门.Value.ToString, 使用状态.Text, 制单人.Text, 审核人.Text}
                        Cmd.Parameters.AddWithValue("?", 参数值)
                    Next
                    Cmd.ExecuteNonQuery()
            End Select
            ' Reached after any case of the Select, including a caption that matched no case.
            MsgBox("保存成功！", MsgBoxStyle.Information)
            ' DlgOK is set only on this path. A validation stop, a duplicate code or an exception
            ' leaves it unchanged, and the form stays open either way.
            DlgOK = True
            Exit Sub
        Catch ex As Exception
            ' A database or conversion error, such as a bad date in CDate, is shown here, and no
            ' success is reported.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
