' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), not to be had here.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        ''' <summary>The folder the program runs from, with no trailing separator.</summary>
        Public Function GetPath() As String
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(System.IO.Path.DirectorySeparatorChar)
        End Function
    End Module
End Namespace
