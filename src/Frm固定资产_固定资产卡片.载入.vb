' Code-behind for a fixed-asset card form that loads a card from the 固定资产 table over the shared
' OleDb connection and fills its controls. The Load handler picks a mode from the first two
' characters of the form caption (新增, 复制, 修改 or 变动) and fills the controls for that mode. 复制 also
' proposes the next card code from its category's prefix and width. Load then sets the 审核, 保存 and
' navigation buttons from the card's audit state and the selected row of the management form's
' grid. The other handlers pick a department, report OK on close and relabel the period fields.
Imports System.Data.OleDb
Partial Public Class Frm固定资产_固定资产卡片
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Takes the department code from the chosen tree node as the text before its first space, then
    ''' looks up that code in 部门. The full name goes to Text and the code to value of the control
    ''' that raised the event. A node text with no space makes IndexOf return -1, so Substring
    ''' throws and the message box shows the error.
    ''' </summary>
    Private Sub 使用部门_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 使用部门.ModalButtonClick
        Try
            Dim FrmTree As New Frm公共_树型资料
            FrmTree.Text = "部门"
            If FrmTree.ShowDialog = Windows.Forms.DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 项目代码,项目全称 FROM 部门 WHERE 项目代码=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("项目代码", FrmTree.TreeView1.SelectedNode.Text.Substring(0, FrmTree.TreeView1.SelectedNode.Text.IndexOf(" ")))
                ' Cmd and Myreader are shared with the Load handler, so the reader has to be
                ' closed before the next command runs on the same connection.
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    sender.Text = Myreader("项目全称")
                    sender.value = Myreader("项目代码")
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When DlgOK has been set, the caller that showed this form as a dialog gets OK as its result.
    ''' </summary>
    Private Sub Frm固定资产卡片_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If DlgOK = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm固定资产卡片_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim TempCode As String
            ' A caption shorter than two characters makes Substring throw, which the Catch
            ' reports. Any other prefix matches no case, so no data is loaded.
            Select Case Me.Text.Substring(0, 2)
                Case "新增"
                    变动日期.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0)
                    开始使用日期.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0)
                    累计折旧.SendToBack()
                    已使用期间数.SendToBack()
                    LblDate.Text = "入账日期："
                    LblStyle.Text = "增加方式："
                Case "复制"
                    LblDate.Text = "入账日期："
                    LblStyle.Text = "增加方式："
                    累计折旧.SendToBack()
                    已使用期间数.SendToBack()
                    ' ID is concatenated into the SQL. The subqueries resolve account and
                    ' department codes to full names, so each lookup control gets its code as
                    ' value and its name as Text. If no row matches, the controls keep their prior
                    ' contents. A DBNull in a text column or date makes the assignment or CDate
                    ' throw, leaving the form part-filled.
                    Cmd = New OleDbCommand("SELECT 资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,预计使用期数,已使用期间数,开始使用日期,固定资产科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目) AS 固定资产科目全称,累计折旧科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目) AS 累计折旧科目全称,折旧方法,工作量单位,减值准备,折旧费用科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=折旧费用科目) AS 折旧费用科目全称,使用部门,(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门全称,使用状态,制单人,审核人 FROM 固定资产 WHERE ID=" & ID, FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        资产编码.Text = Myreader("资产编码")
                        资产编码.ForeColor = Color.Red
                        资产名称.Text = Myreader("资产名称")
                        变动日期.Text = CDate(Myreader("变动日期")).ToLongDateString
                        资产类别.Text = Myreader("资产类别")
                        变动方式.Text = Myreader("变动方式")
                        经济用途.Text = Myreader("经济用途")
                        计量单位.Text = Myreader("计量单位")
                        数量.Text = Myreader("数量")
                        存放地点.Text = Myreader("存放地点")
                        原值.Text = Myreader("原值")
                        期初累计折旧.Text = Myreader("累计折旧")
                        预计净残值.Text = Myreader("预计净残值")
                        预计使用期数.Text = Myreader("预计使用期数")
                        期初已使用期间数.Text = Myreader("已使用期间数")
                        开始使用日期.Text = CDate(Myreader("开始使用日期")).ToLongDateString
                        固定资产科目.value = Myreader("固定资产科目")
                        固定资产科目.Text = Myreader("固定资产科目全称")
                        累计折旧科目.value = Myreader("累计折旧科目")
                        累计折旧科目.Text = Myreader("累计折旧科目全称")
                        折旧方法.Text = Myreader("折旧方法")
                        工作量单位.Text = Myreader("工作量单位")
                        减值准备.Text = Myreader("减值准备")
                        折旧费用科目.value = Myreader("折旧费用科目")
                        折旧费用科目.Text = Myreader("折旧费用科目全称")
                        使用部门.value = Myreader("使用部门")
                        使用部门.Text = Myreader("使用部门全称")
                        使用状态.Text = Myreader("使用状态")
                        制单人.Text = Myreader("制单人")
                        审核人.Text = Myreader("审核人")
                    End While
                    Myreader.Close()
                    ' Reads the category's prefix and code width, plus the largest existing 资产编码
                    ' that begins with the prefix. That maximum is NULL when the prefix is empty
                    ' or no card uses it yet.
                    Cmd = New OleDbCommand("SELECT 项目名称,计量单位,预计使用期数,固定资产科目,IIF(固定资产科目='','',(SELECT 科目代码+' '+科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目)) AS 固定资产科目全称,累计折旧科目,IIF(累计折旧科目='','',(SELECT 科目代码+' '+科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目)) AS 累计折旧科目全称,折旧方法,卡片编码前缀,卡片编码位数,IIF(卡片编码前缀='',NULL,(SELECT MAX(资产编码) FROM 固定资产 WHERE LEFT(资产编码,LEN(卡片编码前缀))=卡片编码前缀)) AS 资产编码 FROM 资产类别 WHERE 项目名称=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("项目名称", 资产类别.Text)
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        ' With prefix "ZC", width 6 and no existing code, StrDup(6-2-1) gives
                        ' "ZC0001". If the maximum is "ZC0041", the remainder "41" becomes 42,
                        ' padded with 6-2-2 zeros to "ZC0042". If the width leaves a negative
                        ' count, StrDup throws.
                        If Myreader("卡片编码前缀") <> "" Then
                            If IsDBNull(Myreader("资产编码")) Then
                                资产编码.Text = Myreader("卡片编码前缀").ToString & StrDup(Myreader("卡片编码位数") - Len(Myreader("卡片编码前缀")) - 1, "0") & "1"
                            Else
                                ' Replace strips every occurrence of the prefix, not only the
                                ' leading one. A remainder of all zeros trims to "", which fails
                                ' IsNumeric, so the code falls back to the bare prefix.
                                TempCode = Myreader("资产编码").ToString.Replace(Myreader("卡片编码前缀").ToString, "").TrimStart("0"c)
                                If IsNumeric(TempCode) Then
                                    资产编码.Text = Myreader("卡片编码前缀").ToString & StrDup(Myreader("卡片编码位数") - Len(Myreader("卡片编码前缀")) - Len(CStr(CInt(TempCode) + 1)), "0") & CStr(CInt(TempCode) + 1)
                                Else
                                    资产编码.Text = Myreader("卡片编码前缀").ToString
                                End If
                            End If
                        Else
                            资产编码.Text = ""
                        End If
                    End While
                    Myreader.Close()
                ' Loads the stored card unchanged, including its own 变动日期, into the 期初 fields.
                Case "修改"
                    累计折旧.SendToBack()
                    已使用期间数.SendToBack()
                    Cmd = New OleDbCommand("SELECT 资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,预计使用期数,已使用期间数,开始使用日期,固定资产科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目) AS 固定资产科目全称,累计折旧科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目) AS 累计折旧科目全称,折旧方法,工作量单位,减值准备,折旧费用科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=折旧费用科目) AS 折旧费用科目全称,使用部门,(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门全称,使用状态,制单人,审核人 FROM 固定资产 WHERE ID=" & ID, FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        资产编码.Text = Myreader("资产编码")
                        资产名称.Text = Myreader("资产名称")
                        变动日期.Text = CDate(Myreader("变动日期")).ToLongDateString
                        资产类别.Text = Myreader("资产类别")
                        变动方式.Text = Myreader("变动方式")
                        经济用途.Text = Myreader("经济用途")
                        计量单位.Text = Myreader("计量单位")
                        数量.Text = Myreader("数量")
                        存放地点.Text = Myreader("存放地点")
                        原值.Text = Myreader("原值")
                        期初累计折旧.Text = Myreader("累计折旧")
                        预计净残值.Text = Myreader("预计净残值")
                        预计使用期数.Text = Myreader("预计使用期数")
                        期初已使用期间数.Text = Myreader("已使用期间数")
                        开始使用日期.Text = CDate(Myreader("开始使用日期")).ToLongDateString
                        固定资产科目.value = Myreader("固定资产科目")
                        固定资产科目.Text = Myreader("固定资产科目全称")
                        累计折旧科目.value = Myreader("累计折旧科目")
                        累计折旧科目.Text = Myreader("累计折旧科目全称")
                        折旧方法.Text = Myreader("折旧方法")
                        工作量单位.Text = Myreader("工作量单位")
                        减值准备.Text = Myreader("减值准备")
                        折旧费用科目.value = Myreader("折旧费用科目")
                        折旧费用科目.Text = Myreader("折旧费用科目全称")
                        使用部门.value = Myreader("使用部门")
                        使用部门.Text = Myreader("使用部门全称")
                        使用状态.Text = Myreader("使用状态")
                        制单人.Text = Myreader("制单人")
                        审核人.Text = Myreader("审核人")
                    End While
                    Myreader.Close()
                ' The code is locked, shown in red on a pale background, and set through value
                ' rather than Text.
                Case "变动"
                    期初累计折旧.SendToBack()
                    期初已使用期间数.SendToBack()
                    资产编码.Enabled = False
                    资产编码.BackColor = Color.FromArgb(255, 255, 218)
                    资产编码.DisabledForeColor = Color.Red
                    ' Same query as 修改, but the change date becomes the period's last day and 变动方式
                    ' is cleared. Accumulated depreciation and used periods fill both the visible
                    ' current fields and the hidden 期初 fields, so both start from the stored
                    ' figures.
                    Cmd = New OleDbCommand("SELECT 资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,预计使用期数,已使用期间数,开始使用日期,固定资产科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目) AS 固定资产科目全称,累计折旧科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目) AS 累计折旧科目全称,折旧方法,工作量单位,减值准备,折旧费用科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=折旧费用科目) AS 折旧费用科目全称,使用部门,(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门全称,使用状态,制单人,审核人 FROM 固定资产 WHERE ID=" & ID, FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        资产编码.value = Myreader("资产编码")
                        资产名称.Text = Myreader("资产名称")
                        变动日期.Text = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0).ToLongDateString
                        资产类别.Text = Myreader("资产类别")
                        变动方式.Text = ""
                        经济用途.Text = Myreader("经济用途")
                        计量单位.Text = Myreader("计量单位")
                        数量.Text = Myreader("数量")
                        存放地点.Text = Myreader("存放地点")
                        原值.Text = Myreader("原值")
                        期初累计折旧.Text = Myreader("累计折旧")
                        累计折旧.Text = Myreader("累计折旧")
                        预计净残值.Text = Myreader("预计净残值")
                        预计使用期数.Text = Myreader("预计使用期数")
                        期初已使用期间数.Text = Myreader("已使用期间数")
                        已使用期间数.Text = Myreader("已使用期间数")
                        开始使用日期.Text = CDate(Myreader("开始使用日期")).ToLongDateString
                        固定资产科目.value = Myreader("固定资产科目")
                        固定资产科目.Text = Myreader("固定资产科目全称")
                        累计折旧科目.value = Myreader("累计折旧科目")
                        累计折旧科目.Text = Myreader("累计折旧科目全称")
                        折旧方法.Text = Myreader("折旧方法")
                        工作量单位.Text = Myreader("工作量单位")
                        减值准备.Text = Myreader("减值准备")
                        折旧费用科目.value = Myreader("折旧费用科目")
                        折旧费用科目.Text = Myreader("折旧费用科目全称")
                        使用部门.value = Myreader("使用部门")
                        使用部门.Text = Myreader("使用部门全称")
                        使用状态.Text = Myreader("使用状态")
                        制单人.Text = Myreader("制单人")
                        审核人.Text = Myreader("审核人")
                    End While
                    Myreader.Close()
            End Select
            ' 审核 is offered for an unaudited card opened by 修改; an audited card reached by the
            ' navigation below cannot be saved, as 修改 refuses it in the list.
            审核.Enabled = (Me.Text.Substring(0, 2) = "修改" And 审核人.Text = "")
            保存.Enabled = Not (Me.Text.Substring(0, 2) = "修改" And 审核人.Text <> "")
            第一张卡片.Enabled = False
            上一张卡片.Enabled = False
            下一张卡片.Enabled = False
            最后一张卡片.Enabled = False
            ' Row 1 is treated as the first card and the last grid row as the final card. With 5
            ' rows and Row 1, only next and last are enabled. With Row 4, only first and previous
            ' are enabled. Row 0 leaves all four disabled.
            If Frm固定资产_固定资产管理.C1FlexGrid1.Row > 0 Then
                If Frm固定资产_固定资产管理.C1FlexGrid1.Row > 1 Then
                    第一张卡片.Enabled = True
                    上一张卡片.Enabled = True
                End If
                If Frm固定资产_固定资产管理.C1FlexGrid1.Row < Frm固定资产_固定资产管理.C1FlexGrid1.Rows.Count - 1 Then
                    下一张卡片.Enabled = True
                    最后一张卡片.Enabled = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the labels change. Under 工作量法 the period fields are relabelled as total and used
    ''' workload, and any other method restores the period wording.
    ''' </summary>
    Private Sub 折旧方法_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 折旧方法.TextChanged
        Try
            If Me.折旧方法.Text = "工作量法" Then
                Lbl预计使用期数.Text = "预计工作总量："
                Lbl已使用期数.Text = "已使用工作量："
            Else
                Lbl预计使用期数.Text = "预计使用期数："
                Lbl已使用期数.Text = "已使用期间数："
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
