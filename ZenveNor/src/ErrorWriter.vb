' Builds a plain-text exception log entry from optional name/value details and an exception's
' message, then appends it to EventLog.txt in the Documentation folder under the application
' directory. Callers put details such as the stack trace into the collection, because only the
' message is read from the exception itself.
Imports System.Collections.Specialized
Imports System.Text

''' <summary>
''' Various methods for creating error information.
''' </summary>
Public Class ErrorWriter

    Public Shared Sub Publish(ByVal exception As Exception, ByVal AdditionalInfo As NameValueCollection)

        ' declaration
        Dim Message As New StringBuilder
        Dim log As System.IO.FileStream
        Dim s As System.IO.StreamWriter

        ' load additional info from name value collection
        If Not (AdditionalInfo Is Nothing) Then
            ' The blank separator lines and header appear only when a collection is supplied; with
            ' Nothing the entry starts at the exception line.
            Message.AppendLine()
            Message.AppendLine()
            Message.AppendLine()
            Message.AppendLine()
            Message.AppendFormat("------- Exception Log Entry ------- {0}", System.Environment.NewLine)
            Message.AppendFormat("{0}General Information{0}", System.Environment.NewLine)
            Message.AppendFormat("{0}Additional Info:", System.Environment.NewLine)
            For Each key As String In AdditionalInfo
                ' Get joins all values for a key with commas, so a key added twice prints on one
                ' line.
                Message.AppendFormat("{0}{1}: {2}", System.Environment.NewLine, key, AdditionalInfo.Get(key))
            Next
        End If

        ' load the exception info.
        If Not (exception Is Nothing) Then
            Message.AppendFormat("{0}Exception Information {1}", System.Environment.NewLine, exception.Message.ToString)
        Else
            Message.AppendFormat("{0}{0}No Exception.{0}", System.Environment.NewLine)
        End If

        ' Save to disk
        log = System.IO.File.Open(My.Application.Info.DirectoryPath & "\Documentation\EventLog.txt", IO.FileMode.Append, IO.FileAccess.Write)
        s = New System.IO.StreamWriter(log)
        s.Write(Message.ToString)
        ' Closing the writer flushes its buffered text to the file.
        s.Close()
        log.Close()

    End Sub

End Class
