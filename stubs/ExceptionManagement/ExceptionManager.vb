' Stand-in for Microsoft.ApplicationBlocks.ExceptionManagement (its default publisher wrote to the Windows event log).
Namespace Microsoft.ApplicationBlocks.ExceptionManagement
    Public NotInheritable Class ExceptionManager
        ''' <summary>Records the exception on standard error and in the trace listeners.</summary>
        Public Shared Sub Publish(ByVal exception As Exception)
            Console.Error.WriteLine(exception.ToString())
            Trace.WriteLine(exception.ToString(), "ExceptionManager")
        End Sub
    End Class
End Namespace
