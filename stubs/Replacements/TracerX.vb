' Replacement for the Basler.TracerX logging library, which cannot be had here: a logger writes
' each formatted line, with its name, to System.Diagnostics.Trace.
Namespace Basler.TracerX

    Public Class Logger
        Private ReadOnly name As String

        Private Sub New(ByVal name As String)
            Me.name = name
        End Sub

        Public Shared Function GetLogger(ByVal name As String) As Logger
            Return New Logger(name)
        End Function

        Public Sub VerboseFormat(ByVal format As String, ByVal ParamArray args() As Object)
            Trace.WriteLine(String.Format(format, args), name)
        End Sub
    End Class

End Namespace
