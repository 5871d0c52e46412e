Namespace Base
    Public Class clsError
        ''' <summary>
        ''' Returns sText followed directly by the message, with no separator, and also echoes it to
        ''' standard error.
        ''' </summary>
        Public Shared Function FormatErrorText(ex As Exception, sText As String) As String
            FormatErrorText = sText & ex.Message
            Console.Error.WriteLine(FormatErrorText)
        End Function
    End Class
End Namespace
