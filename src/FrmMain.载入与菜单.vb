' Handles the main ledger form's startup, backup, permission checks and application menu,
' including writing an activation serial into the hardware key. On load, the 启用账套 flag in 账套设置
' decides which panels and menu items are usable. BackUpAcc zips the open database file and
' records the backup date, and CheckLimit reads one permission column for the current operator.
' Activation runs WriteSN, which pads each eight-character half with MakeZero and hands it to
' WriteKey, which splits it into hex pairs that HexToInt and Sub_HexToInt turn into byte values
' before each is written to the key.
Imports System.IO
Imports System.Data.OleDb
Imports C1.C1Excel

Partial Public Class FrmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '窗体载入
    Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Cmd = New OleDbCommand("SELECT 启用账套 FROM 账套设置", FrmLogin.SystemCon)
            '先不选行：下面选行时总会触发 RowColChange，重读账套的当前期间
            MySelItem.Row = -1
            If Cmd.ExecuteScalar = True Then
                ' With a ledger enabled, Panel1 to Panel6 open up, while the account and
                ' opening-data items are locked.
                MySelItem.Row = 0
                Panel1.Enabled = True
                Panel2.Enabled = True
                Panel3.Enabled = True
                Panel4.Enabled = True
                Panel5.Enabled = True
                Panel6.Enabled = True
                会计科目.Enabled = False
                初始数据.Enabled = False
            Else
                ' Without an enabled ledger, row 5 is selected instead of row 0, and only Panel6
                ' and the account and opening-data items stay usable.
                MySelItem.Row = 5
                Panel1.Enabled = False
                Panel2.Enabled = False
                Panel3.Enabled = False
                Panel4.Enabled = False
                Panel5.Enabled = False
                Panel6.Enabled = True
                会计科目.Enabled = True
                初始数据.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    '备份账套
    Friend Sub BackUpAcc()
        Dim B As C1.C1Zip.C1ZipFile
        Dim SAVE As SaveFileDialog

        Try
            B = New C1.C1Zip.C1ZipFile
            SAVE = New SaveFileDialog
            With SAVE
                .Title = "账套备份"
                .Filter = "账套备份文件(*.AIB)|*.AIB|所有文件(*.*)|*.*"
                .RestoreDirectory = True
                .AddExtension = True

                Dim BackUpPlace As Boolean
                Cmd = New OleDbCommand("SELECT 备份路径 FROM 账套设置", FrmLogin.SystemCon)
                ' The stored path is used as the dialog's starting folder only when the column is
                ' not DBNull.
                BackUpPlace = Not IsDBNull(Cmd.ExecuteScalar)
                If BackUpPlace = True Then
                    .InitialDirectory = Cmd.ExecuteScalar
                End If

                ' Takes the database file name without its last four characters and appends
                ' today's date: "C:\data\abc.mdb" gives "abc(2008-01-31)". The date is written as
                ' yyyy-MM-dd, since a short date may hold "/", which no file name can. This assumes a
                ' three-letter extension.
                .FileName = FrmLogin.SystemCon.DataSource.Substring(FrmLogin.SystemCon.DataSource.LastIndexOf("\") + 1, Len(FrmLogin.SystemCon.DataSource) - FrmLogin.SystemCon.DataSource.LastIndexOf("\") - 5) & "(" & Date.Today.ToString("yyyy-MM-dd") & ")"

                If .ShowDialog = DialogResult.OK And .FileName.Length > 0 Then
                    B.Create(.FileName)
                    ' The zip holds the database file named by the connection's DataSource.
                    B.Entries.Add(FrmLogin.SystemCon.DataSource)
                    ' The UPDATE has no WHERE clause, so every row of 账套设置 gets today's date as
                    ' its last backup date.
                    Cmd = New OleDbCommand("UPDATE 账套设置 SET 最后备份日期=#" & Date.Today.ToString & "#", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                    MsgBox("账套备份成功！", MsgBoxStyle.Information)
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    '检查权限
    Function CheckLimit(ByVal L As String) As Boolean
        Try
            ' L is put into the SQL as a column name, so it must name a column of 系统登录表, while the
            ' operator name goes in through the positional parameter.
            Cmd = New OleDbCommand("SELECT " & L & " FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("用户名称", FrmMdi.操作员.Text)
            ' The result is True only when the stored value is False, that is, when the operator
            ' lacks the right; otherwise the function keeps its default of False.
            If Cmd.ExecuteScalar = False Then
                MsgBox("用户" & Chr(34) & FrmMdi.操作员.Text & Chr(34) & "没有" & Chr(34) & L & Chr(34) & "权限！", MsgBoxStyle.Information)
                CheckLimit = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Function


    Private Sub 菜单_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles _
        打开账套.Click, 网络设置.Click, 退出.Click, 帮助手册.Click, 萨博软件网站.Click, 显示产品编号.Click, 激活加密狗.Click, 关于萨博财务通.Click

        Try

            ' The clicked menu item is identified by its command name.
            Select Case e.CallerLink.Command.Name
                Case "打开账套"
                    ' The login form is reset before it is shown, so that another ledger can be
                    ' opened.
                    FrmLogin.C1DropDownControl1.Enabled = True
                    FrmLogin.TextBox1.Text = ""
                    FrmLogin.Show()

                Case "网络设置"
                    Dim MyNet As New FrmNet
                    MyNet.ShowDialog()

                Case "退出"
                    FrmMdi.Close()

                Case "帮助手册"
                    ' The help file is looked for in the current working directory.
                    Help.ShowHelp(Me, Path.Combine(Directory.GetCurrentDirectory, "帮助.chm"))

                Case "萨博软件网站"
                    Process.Start("http://www.accsoft.example")

                Case "显示产品编号"
                    Dim Buf(260) As Byte
                    Dim Ret As Integer, ProgID As UInt32, StrID As String
                    ' FindPort fills Buf, which is converted to the string passed to
                    ' GetIDVersionEx, and that call sets ProgID.
                    Ret = SoftKey.FindPort(0, Buf(0))
                    StrID = Mysoftkey.ByteConvertString(Buf)
                    SoftKey.GetIDVersionEx(ProgID, 0, StrID)
                    MsgBox("产品编号：" & ProgID)

                Case "激活加密狗"
                    Dim A As New Frm公共_激活加密狗
                    If A.ShowDialog() = DialogResult.OK Then
                        ' The entered text is split into two eight-character halves, so at least
                        ' 16 characters are needed; shorter text throws, and the outer Catch shows
                        ' the message.
                        Me.WriteSN(A.TextBox1.Text.Substring(0, 8), A.TextBox1.Text.Substring(8, 8))
                        ' A fresh SoftKey is created and initialised so that CheckKey reads the
                        ' serial just written; on success Dog() is called.
                        Mysoftkey = New SoftKey
                        Mysoftkey.Ini()
                        If Mysoftkey.CheckKey = True Then
                            MsgBox("激活加密狗成功，软件已授权！", MsgBoxStyle.Information)
                            Dog()
                        Else
                            MsgBox("激活加密狗失败，请联系软件开发商！", MsgBoxStyle.Information)
                        End If
                    End If

                Case "关于萨博财务通"
                    Dim MyAbout As New FrmAbout
                    MyAbout.ShowDialog()

            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


#Region "激活加密狗"

    '序列号写入加密狗
    Private Function WriteSN(ByVal HKey As String, ByVal LKey As String) As Integer
        Try
            HKey = MakeZero(HKey)
            LKey = MakeZero(LKey)
            ' The high half goes to position 0 and the low half to position 4, and the second
            ' write is skipped when the first reports a non-zero value.
            WriteSN = WriteKey(0, HKey)
            If WriteSN <> 0 Then Exit Function
            WriteSN = WriteKey(4, LKey)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    '长度不够时前面位补零,返回8位字符串
    Private Function MakeZero(ByVal in_string As String) As String
        Try
            MakeZero = in_string
            ' The loop does not run when the text already has eight or more characters, so longer
            ' input keeps its length; "1a2b" becomes "00001A2B".
            For i As Integer = 1 To 8 - Len(MakeZero)
                MakeZero = "0" & MakeZero
            Next
            ' Upper-casing is needed because Sub_HexToInt matches only "A" to "F".
            MakeZero = UCase(MakeZero)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    '向加密狗中写入数据
    Private Function WriteKey(ByVal pos As Integer, ByVal in_string As String) As Integer
        Try
            Dim i As Integer, ireturn As Integer
            ' Each pair goes to address 3 - i + pos, so the first pair lands highest: "00001A2B"
            ' at pos 0 writes 0 to addresses 3 and 2, 26 to address 1 and 43 to address 0.
            For i = 0 To 3
                ireturn = SoftKey.YWriteEx(HexToInt(Mid(in_string, i * 2 + 1, 2)), 3 - i + pos, "")
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    '将十六进制字符转化为十进制
    Private Function HexToInt(ByVal in_string As String) As Integer
        Try
            ' The first character is the high digit: "1A" gives 1 * 16 + 10 = 26.
            HexToInt = Sub_HexToInt(Mid(in_string, 1, 1)) * 16 + Sub_HexToInt(Mid(in_string, 2, 1))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    '将单个十六进制字符转化为十进制
    Private Function Sub_HexToInt(ByVal in_string As String) As Integer
        Try
            ' A character outside 0 to 9 and A to F matches no case and leaves the result at 0.
            Select Case in_string
                Case "0" : Sub_HexToInt = 0
                Case "1" : Sub_HexToInt = 1
                Case "2" : Sub_HexToInt = 2
                Case "3" : Sub_HexToInt = 3
                Case "4" : Sub_HexToInt = 4
                Case "5" : Sub_HexToInt = 5
                Case "6" : Sub_HexToInt = 6
                Case "7" : Sub_HexToInt = 7
                Case "8" : Sub_HexToInt = 8
                Case "9" : Sub_HexToInt = 9
                Case "A" : Sub_HexToInt = 10
                Case "B" : Sub_HexToInt = 11
                Case "C" : Sub_HexToInt = 12
                Case "D" : Sub_HexToInt = 13
                Case "E" : Sub_HexToInt = 14
                Case "F" : Sub_HexToInt = 15
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

#End Region

End Class
