' Stand-in for the OLE Automation type library (stdole): one file imports stdole.StdFunctions and uses none of
' its members, so an empty module lets that import resolve.
Namespace stdole

    Public Module StdFunctions
    End Module

End Namespace
