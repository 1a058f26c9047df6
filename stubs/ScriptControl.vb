' Stand-in for the MS Script Control ActiveX wrapper (AxMSScriptControl.AxScriptControl). The program only asks
' it to Eval arithmetic (numbers, + - * / and brackets) built from the automatic transfer formulas and the payroll
' formulas (Frm工资管理_工资录入, checked by Frm工资管理_工资公式); that work is handed on to DataTable.Compute.
Imports System.ComponentModel

Namespace AxMSScriptControl

    ''' <summary>An invisible control, as the script control is at run time.</summary>
    Public Class AxScriptControl
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            Visible = False
        End Sub

        ''' <summary>The designer's saved ActiveX state; kept and otherwise unused.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        ''' <summary>Evaluates an arithmetic expression and returns its value.</summary>
        Public Function Eval(ByVal expression As String) As Object
            Using table As New DataTable()
                Return table.Compute(expression, "")
            End Using
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
