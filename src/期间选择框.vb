' The period pickers of the ledger's filter dialogs ("yyyy年MM月"). The ledger reads their Text after the
' dialog has closed; Mono's DateTimePicker answers "" once its window is gone, so here Text is always the
' formatted Value.
Public Class 期间选择框
    Inherits System.Windows.Forms.DateTimePicker

    Public Overrides Property Text() As String
        Get
            If Me.Format = DateTimePickerFormat.Custom Then Return Me.Value.ToString(Me.CustomFormat)
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = value
        End Set
    End Property
End Class
