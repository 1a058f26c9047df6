' Stand-in for ComponentOne's C1.Win.C1Ribbon: the program only uses C1RibbonForm, as the base class of its
' forms, and sets nothing on it beyond what a plain Form has.
Namespace C1.Win.C1Ribbon

    ''' <summary>The base of every form of the program: a plain Form.</summary>
    Public Class C1RibbonForm
        Inherits System.Windows.Forms.Form
    End Class

End Namespace
