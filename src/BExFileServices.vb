''' -------------------------------------------------------------------------------------------------
''' <summary>
''' File services shared by the BEx containers: recognizes a bwurn, the name of a file that lies
''' beside the running program, and resolves it to that file's path.
''' </summary>
''' -------------------------------------------------------------------------------------------------
Public NotInheritable Class BExFileServices

    Private Const BWURN_PREFIX As String = "bwurn:"

    Private Sub New()
        MyBase.New()
    End Sub

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' True when the name starts with "bwurn:" in any case.
    ''' </summary>
    ''' <param name="iName">The name to test</param>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared Function IsBWURN(ByVal iName As String) As Boolean
        Return iName.StartsWith(BWURN_PREFIX, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Returns the file a bwurn names: the part after "bwurn:", relative to the folder of the
    ''' running program unless it is a rooted path already.
    ''' </summary>
    ''' <param name="iName">The bwurn to resolve</param>
    ''' ---------------------------------------------------------------------------------------------
    Public Shared Function ResolveBWURN(ByVal iName As String) As String
        Return System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, iName.Substring(BWURN_PREFIX.Length))
    End Function

End Class
