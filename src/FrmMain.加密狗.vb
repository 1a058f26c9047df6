' Each time the form activates, the status bar is reset and a hardware key is probed, and the
' licensing label and menu items follow the result.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Security.Cryptography
Imports C1.Win.C1Command

Partial Public Class FrmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub Dog()
        Try
            ' Cleared first, so it stays empty when no key port is found.
            FrmMdi.授权状态.Text = ""
            Dim x(260) As Byte

            ' A return of zero means a key was found; otherwise the menu item visibility is left
            ' unchanged.
            If SoftKey.FindPort(0, x(0)) = 0 Then
                Call Mysoftkey.Ini()
                If Mysoftkey.CheckKey = True Then
                    显示产品编号.Visible = True
                    激活加密狗.Visible = False
                    FrmMdi.授权状态.Text = "软件已授权"
                    Exit Sub
                Else
                    显示产品编号.Visible = True
                    激活加密狗.Visible = True
                    Exit Sub

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub FrmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            FrmMdi.Msg.Text = "就绪"

            Dog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
