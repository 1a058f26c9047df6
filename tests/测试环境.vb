Imports System.IO
Imports System.Threading
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 测试环境：所有测试在同一个界面线程上运行（默认窗体实例按线程存放），
''' 消息框与模式对话框由定时器自动应答，每个测试在用结构脚本新建的账套上以系统管理员登录。
''' </summary>
Public Module 界面
    ''' <summary>
    ''' One STA thread hosts every window. It is created once by 启动 and reused by all tests, because
    ''' the default form instances are kept per thread.
    ''' </summary>
    Private 线程 As Thread
    ''' <summary>
    ''' Hidden host form whose only job is to be a BeginInvoke target for reaching the UI thread.
    ''' </summary>
    Private 宿主 As Form
    ''' <summary>
    ''' A WinForms timer, so its Tick runs on the UI thread, and it also runs while a modal dialog's
    ''' own message loop is active.
    ''' </summary>
    Private WithEvents 应答器 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Set by the UI thread once the host handle and timer exist, so 启动 can return.
    ''' </summary>
    Private ReadOnly 就绪 As New ManualResetEvent(False)

    ''' <summary>本测试中弹出的消息框文字，按出现顺序。</summary>
    Public ReadOnly 消息 As New List(Of String)
    ''' <summary>消息框的应答，依次取用；取完后一律答“是/确定”。</summary>
    Public ReadOnly 应答 As New Queue(Of MsgBoxResult)
    ''' <summary>程序的默认窗体实例（My.Forms）。</summary>
    Friend ReadOnly Property 窗体 As jalbelor.My.MyProject.MyForms
        Get
            Return jalbelor.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Pending handlers as predicate and action pairs. The tick uses the first one that matches and
    ''' removes it, so handlers for the same form type are used in registration order.
    ''' </summary>
    Private ReadOnly 对话框处理 As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))

    ''' <summary>在界面线程上执行；其中弹出的消息框和已登记的对话框自动应答。异常原样抛回。</summary>
    Public Sub 运行(ByVal 动作 As Action)
        启动()
        ' Captured by the lambda below, so a failure on the UI thread can be rethrown on the test
        ' thread.
        Dim 错误 As Exception = Nothing
        Dim 完成 As New ManualResetEvent(False)
        宿主.BeginInvoke(New MethodInvoker(Sub()
                                              Try
                                                  动作()
                                              Catch ex As Exception
                                                  错误 = ex
                                              Finally
                                                  完成.Set()
                                              End Try
                                          End Sub))
        ' Waits up to 120000 ms, which is two minutes, for the action to finish.
        If Not 完成.WaitOne(120000) Then
            '一个没有应答的对话框挡住了测试：把它们都关掉，测试记为失败
            Dim 窗口 As String = ""
            ' Repeats once a second because cancelling one modal form can let the next dialog
            ' appear. The loop ends only when the action completes.
            Do
                宿主.BeginInvoke(New MethodInvoker(Sub()
                                                      For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
                                                          ' Names are appended on every pass, so a dialog that
                                                          ' survives several passes is listed more than once.
                                                          If F.Modal Then 窗口 &= F.GetType.Name & " " : F.DialogResult = DialogResult.Cancel
                                                      Next
                                                  End Sub))
            Loop Until 完成.WaitOne(1000)
            Throw New TimeoutException("测试超时，未应答的窗口：" & 窗口)
        End If
        ' The original exception becomes InnerException, and the wrapper keeps its message.
        If 错误 IsNot Nothing Then Throw New TargetInvocationException(错误.Message, 错误)
    End Sub

    ''' <summary>下一个出现的 T 类窗体（模式或非模式）交给处理，处理后即不再登记。</summary>
    Public Sub 当出现(Of T As Form)(ByVal 处理 As Action(Of T))
        对话框处理.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) 处理(DirectCast(f, T))))
    End Sub

    ''' <summary>下一个文件对话框填入文件名并确认。</summary>
    Public Sub 文件对话框(ByVal 文件名 As String)
        对话框处理.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType.FullName = "System.Windows.Forms.CommonDialog+DialogForm",
            Sub(f)
                ' Walks every nested control, because the file name box can sit inside containers.
                For Each C As Control In 全部控件(f)
                    ' The target is picked only as an unnamed combo box in DropDown style; every
                    ' match receives the file name.
                    If TypeOf C Is ComboBox AndAlso C.Name = "" AndAlso CType(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then C.Text = 文件名
                Next
                ' Confirms through the dialog's AcceptButton, as pressing Enter would.
                f.AcceptButton.PerformClick()
            End Sub))
    End Sub

    ''' <summary>下一个打印或页面设置对话框照原样确定。</summary>
    Public Sub 对话框确定()
        对话框处理.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType.FullName = "System.Windows.Forms.CommonDialog+DialogForm", Sub(f) f.AcceptButton.PerformClick()))
    End Sub

    '点 FrmMain 上的功能标签（按控件名）
    Public Sub 点击(ByVal 名称 As String)
        ' Finds the control by name anywhere under FrmMain and takes the first match. If nothing
        ' matches, indexing the empty array throws.
        Dim L As Control = 窗体.FrmMain.Controls.Find(名称, True)(0)
        ' Control has no public way to raise Click, so the protected OnClick is invoked through
        ' reflection, which runs the same handlers as a real click.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(L, New Object() {EventArgs.Empty})
    End Sub

    '对话框处理中再弹出的对话框或消息框：排到消息循环里执行，应答器才能应答它
    Public Sub 稍后(ByVal f As Form, ByVal 动作 As Action)
        ' Queues the action, so the current handler returns first and the tick loop stays free to
        ' answer dialogs the action opens.
        f.BeginInvoke(New MethodInvoker(Sub() 动作()))
    End Sub

    'InputBox 是一个以标题为 Text 的普通 Form：填入文字并确定
    Public Sub 输入框(ByVal 标题 As String, ByVal 文字 As String)
        ' Each call gets its own timer, which stops itself once the box is found and keeps polling
        ' until then.
        Dim T As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
                                   ' Requires the exact Form type, not a subclass, together with a
                                   ' matching title.
                                   If F.Visible AndAlso F.GetType Is GetType(Form) AndAlso F.Text = 标题 Then
                                       T.Stop()
                                       ' Fills the first TextBox on that form.
                                       F.Controls.OfType(Of TextBox).First.Text = 文字
                                       F.AcceptButton.PerformClick()
                                   End If
                               Next
                           End Sub
        T.Start()
    End Sub

    ''' <summary>
    ''' Depth-first list of every descendant: each control comes before its own children.
    ''' </summary>
    Private Function 全部控件(ByVal 父 As Control) As IEnumerable(Of Control)
        Dim 结果 As New List(Of Control)
        For Each C As Control In 父.Controls
            结果.Add(C)
            结果.AddRange(全部控件(C))
        Next
        Return 结果
    End Function

    Private Sub 启动()
        ' Only the first call starts the thread. Later tests reuse it.
        If 线程 IsNot Nothing Then Exit Sub
        线程 = New Thread(Sub()
                            宿主 = New Form With {.ShowInTaskbar = False, .Opacity = 0}
                            ' Reading Handle creates the window, so BeginInvoke on the host works
                            ' even though it is never shown.
                            Dim H = 宿主.Handle
                            应答器 = New System.Windows.Forms.Timer With {.Interval = 50}
                            应答器.Start()
                            就绪.Set()
                            ' Runs the message loop with no main form, so it runs until the
                            ' process ends. The thread is marked background so it does not keep
                            ' the process alive.
                            Application.Run()
                        End Sub)
        线程.SetApartmentState(ApartmentState.STA)
        线程.IsBackground = True
        线程.Start()
        就绪.WaitOne()
    End Sub

    Private Sub 应答器_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles 应答器.Tick
        ' Takes a snapshot first, because setting DialogResult closes forms and changes OpenForms
        ' during the loop.
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not F.Visible Then Continue For
            ' Message boxes are recognised by the runtime's form type name. Their text and buttons
            ' are read from private fields by name.
            If F.GetType.Name = "MessageBoxForm" Then
                Dim 文字 As String = F.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)
                Dim 按钮 As MessageBoxButtons = F.GetType.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)
                消息.Add(文字)
                ' Queued answers are used first. Otherwise OK and OKCancel get Ok, and every other
                ' button set gets Yes, so a YesNo save prompt is answered Yes.
                Dim 答 As MsgBoxResult = If(应答.Count > 0, 应答.Dequeue, If(按钮 = MessageBoxButtons.OK, MsgBoxResult.Ok, If(按钮 = MessageBoxButtons.OKCancel, MsgBoxResult.Ok, MsgBoxResult.Yes)))
                ' MsgBoxResult and DialogResult share numeric values, for example Ok = 1 and Yes =
                ' 6, so a direct cast answers the box.
                F.DialogResult = CType(答, DialogResult)
                Continue For
            End If
            For i = 0 To 对话框处理.Count - 1
                If 对话框处理(i).Key(F) Then
                    ' The handler and form are copied into locals before RemoveAt, so the queued
                    ' lambda keeps them.
                    Dim 处理 = 对话框处理(i).Value, 窗 = F
                    对话框处理.RemoveAt(i)
                    '处理中可能再弹出对话框，故放到定时器之外执行
                    宿主.BeginInvoke(New MethodInvoker(Sub() 处理(窗)))
                    ' At most one handler is applied to a form per tick.
                    Exit For
                End If
            Next
        Next
    End Sub
End Module

''' <summary>每个测试前：清空消息与应答，在新账套上经 FrmLogin 以系统管理员登录。</summary>
Public MustInherit Class 账套测试
    ''' <summary>
    ''' A new file name per test instance, so every test gets its own 账套.
    ''' </summary>
    Protected ReadOnly 账套路径 As String
    ''' <summary>
    ''' Shared by all test classes and created on first construction. The process ID keeps parallel
    ''' runs apart.
    ''' </summary>
    Private Shared 工作目录 As String

    Protected Sub New()
        If 工作目录 Is Nothing Then
            工作目录 = Path.Combine(Path.GetTempPath, "jalbelor-tests-" & Process.GetCurrentProcess.Id)
            Directory.CreateDirectory(工作目录)
            ' Makes this folder the current directory, so relative paths used by the program
            ' resolve there.
            Directory.SetCurrentDirectory(工作目录)
        End If
        账套路径 = Path.Combine(工作目录, Guid.NewGuid.ToString("N") & ".AIS")
        界面.运行(Sub()
                    界面.消息.Clear()
                    界面.应答.Clear()
                    ' Cancels any modal form left over from an earlier test before the new 账套 is
                    ' created.
                    For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
                        If F.Modal Then F.DialogResult = DialogResult.Cancel
                    Next
                    账套.创建账套(账套路径)
                    登录("系统管理员", "")
                End Sub)
    End Sub

    ''' <summary>经登录窗口打开本测试的账套（程序自己的路径）。</summary>
    Protected Sub 登录(ByVal 用户 As String, ByVal 密码 As String)
        窗体.FrmLogin.Show()
        窗体.FrmLogin.C1DropDownControl1.Value = 账套路径
        窗体.FrmLogin.用户名称.Text = 用户
        窗体.FrmLogin.TextBox1.Text = 密码
        窗体.FrmLogin.确定.PerformClick()
    End Sub

    ''' <summary>在本账套上执行一条参数化查询（程序的 OleDb 类），取第一行第一列。</summary>
    Protected Function 查(ByVal SQL As String, ByVal ParamArray 值() As Object) As Object
        ' Uses the connection the login form opened on this test's 账套.
        Dim Con As Object = 窗体.FrmLogin.SystemCon
        ' Builds the command late-bound from the connection's own assembly, so the test uses the
        ' same OleDb types as the program.
        Dim Cmd As Object = Activator.CreateInstance(Con.GetType.Assembly.GetType("System.Data.OleDb.OleDbCommand"), SQL, Con)
        For Each V In 值
            ' OleDb parameters are positional, so the name "?" is ignored and the values must
            ' follow the order of the ? marks.
            Cmd.Parameters.AddWithValue("?", V)
        Next
        ' Returns the first column of the first row, or Nothing when the statement returns no
        ' rows. Callers ignore the result for INSERT, UPDATE and DELETE.
        Return Cmd.ExecuteScalar
    End Function
End Class
