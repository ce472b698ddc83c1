' Stand-in for the Crystal Reports runtime (CrystalDecisions.Shared): only the types that the
' program names.
Namespace [Shared]

    ''' <summary>Names the runtime's export settings; the program uses the type only.</summary>
    Public Class ExportOptions
    End Class

    ''' <summary>The request a cached report's key may be built from.</summary>
    Public Class RequestContext
    End Class

End Namespace
