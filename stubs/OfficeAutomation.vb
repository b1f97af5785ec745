' Stand-ins for the two automation members that fail for every object under Mono: GetObject for a
' running application (there is none; it gives a new stand-in application made by CreateObject) and
' Marshal.ReleaseComObject (there is nothing to release for an object that is not COM).
Friend Module OfficeAutomation

    Friend Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        Return Interaction.CreateObject([Class])
    End Function

End Module

Namespace Runtime.InteropServices
    Friend NotInheritable Class Marshal
        Friend Shared Function ReleaseComObject(ByVal o As Object) As Integer
            Return 0
        End Function
    End Class
End Namespace
