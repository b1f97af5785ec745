' Stand-ins for the two automation members that fail for every object under Mono: GetObject for a
' running application (it gives the one running stand-in application of that ProgId, made by
' CreateObject on first use, so what the program sets on it is there on the next call) and
' Marshal.ReleaseComObject (there is nothing to release for an object that is not COM).
Friend Module OfficeAutomation

    Private ReadOnly _running As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Friend Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If Not _running.ContainsKey([Class]) Then _running([Class]) = Interaction.CreateObject([Class])
        Return _running([Class])
    End Function

End Module

Namespace Runtime.InteropServices
    Friend NotInheritable Class Marshal
        Friend Shared Function ReleaseComObject(ByVal o As Object) As Integer
            Return 0
        End Function
    End Class
End Namespace
