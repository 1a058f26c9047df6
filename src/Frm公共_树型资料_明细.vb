''' <summary>
''' Adds or edits one row of a parent–child code table through a modal dialog. The caption's first
''' two characters choose the mode ("增加" adds, "修改" edits), and the rest names the table used in
''' every SQL statement. On load in edit mode, the row's original code and name are saved in OldNO
''' and OldName. The OK handler uses these to accept unchanged values in its duplicate checks and to
''' find the row to update. Checks run in order: code present, code unique, name present, name
''' unique. Only then is the insert or update written.
''' </summary>
Public Class Frm公共_树型资料_明细
    Dim OldNO, OldName As String
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If TextBox1.Text = "" Then
                ' The table name comes from the caption after the mode prefix, so "增加客户" gives
                ' "客户". The same slice appears in every message and query below.
                MsgBox(Me.Text.Substring(2, Len(Me.Text) - 2) & "代码不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Cmd = New OleDb.OleDbCommand("SELECT 项目代码 FROM " & Me.Text.Substring(2, Len(Me.Text) - 2) & " WHERE 项目代码=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@项目代码", TextBox1.Text)
            ' A match equal to the saved original code is accepted, so an edit that keeps its own
            ' code passes. In add mode OldNO is never set.
            If Not IsNothing(Cmd.ExecuteScalar) And Cmd.ExecuteScalar <> OldNO Then
                MsgBox("" & Me.Text.Substring(2, Len(Me.Text) - 2) & "代码""" & TextBox1.Text & """已存在！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If TextBox2.Text = "" Then
                MsgBox("" & Me.Text.Substring(2, Len(Me.Text) - 2) & "名称不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Cmd = New OleDb.OleDbCommand("SELECT 项目名称 FROM " & Me.Text.Substring(2, Len(Me.Text) - 2) & " WHERE 项目名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@项目名称", TextBox2.Text)
            If Not IsNothing(Cmd.ExecuteScalar) And Cmd.ExecuteScalar <> OldName Then
                MsgBox("" & Me.Text.Substring(2, Len(Me.Text) - 2) & "名称""" & TextBox2.Text & """已存在！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Me.Text.Substring(0, 2) = "增加" Then
                ' "<无>" means no parent, so the row is inserted with an empty parent code.
                If ComboBox1.Text = "<无>" Then
                    Cmd = New OleDb.OleDbCommand("INSERT INTO " & Me.Text.Substring(2, Len(Me.Text) - 2) & "(项目代码,上级代码,项目名称) VALUES (?,'',?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@项目代码", TextBox1.Text)
                    Cmd.Parameters.AddWithValue("@项目名称", TextBox2.Text)
                Else
                    Cmd = New OleDb.OleDbCommand("INSERT INTO " & Me.Text.Substring(2, Len(Me.Text) - 2) & "(项目代码,上级代码,项目名称) VALUES (?,?,?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@项目代码", TextBox1.Text)
                    Cmd.Parameters.AddWithValue("@上级代码", ComboBox1.Text)
                    Cmd.Parameters.AddWithValue("@项目名称", TextBox2.Text)
                End If
            Else
                ' With "<无>" selected, the update leaves the stored parent code unchanged instead
                ' of clearing it.
                If ComboBox1.Text = "<无>" Then
                    Cmd = New OleDb.OleDbCommand("UPDATE " & Me.Text.Substring(2, Len(Me.Text) - 2) & " SET 项目代码=?,项目名称=? WHERE 项目代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@项目代码", TextBox1.Text)
                    Cmd.Parameters.AddWithValue("@项目名称", TextBox2.Text)
                    ' The row is found by its original code, so it is still found when the code
                    ' itself is being changed.
                    Cmd.Parameters.AddWithValue("@原代码", OldNO)
                Else
                    Cmd = New OleDb.OleDbCommand("UPDATE " & Me.Text.Substring(2, Len(Me.Text) - 2) & " SET 项目代码=?,上级代码=?,项目名称=? WHERE 项目代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@项目代码", TextBox1.Text)
                    Cmd.Parameters.AddWithValue("@上级代码", ComboBox1.Text)
                    Cmd.Parameters.AddWithValue("@项目名称", TextBox2.Text)
                    Cmd.Parameters.AddWithValue("@原代码", OldNO)
                End If
            End If
            Cmd.ExecuteNonQuery()
            ' Setting DialogResult closes the modal dialog and reports success to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FrmBM_Sub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The caller must fill the text boxes before the form loads, or the saved originals
            ' are empty.
            If Me.Text.Substring(0, 2) = "修改" Then
                OldNO = TextBox1.Text
                OldName = TextBox2.Text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Enter, TextBox2.Enter
        Try
            ' Both text boxes share this handler and pass their own window handle.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
