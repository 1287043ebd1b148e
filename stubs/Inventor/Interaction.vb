' Stand-in for Microsoft.VisualBasic's GetObject, which needs COM to attach to a running program:
' for a Nothing path it makes the running program's object with the runtime's own CreateObject.
Public Module Interaction

    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If PathName Is Nothing Then Return Microsoft.VisualBasic.CreateObject([Class])
        Return Microsoft.VisualBasic.GetObject(PathName, [Class])
    End Function

End Module
