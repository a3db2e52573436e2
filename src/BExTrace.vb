''' -------------------------------------------------------------------------------------------------
''' <summary>
''' Trace output of the BEx containers.
''' </summary>
''' -------------------------------------------------------------------------------------------------
Public NotInheritable Class BExTrace

    Private Sub New()
        MyBase.New()
    End Sub

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Writes one line to System.Diagnostics.Trace.
    ''' </summary>
    ''' <param name="iText">The line to write</param>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared Sub WriteLine(ByVal iText As String)
        System.Diagnostics.Trace.WriteLine(iText)
    End Sub

End Class
