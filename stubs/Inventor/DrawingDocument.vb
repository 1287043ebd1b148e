' Stand-in for Inventor's document and its iProperties. The file is plain text: a property set's
' name in brackets, then one property a line, text as "text" and dates as #yyyy-MM-dd HH:mm:ss#.
Public Class DrawingDocument

    Private ReadOnly path As String

    Public ReadOnly Property PropertySets As New Dictionary(Of String, PropertySet)

    Public Sub New(path As String)
        Me.path = path
        Dim propSet As PropertySet = Nothing
        For Each line As String In IO.File.ReadAllLines(path)
            If line.StartsWith("[") Then
                propSet = New PropertySet
                PropertySets.Add(line.Trim("["c, "]"c), propSet)
            ElseIf line.Contains("=") Then
                Dim name As String = line.Substring(0, line.IndexOf("="))
                Dim stored As String = line.Substring(name.Length + 1)
                Dim value As Object = If(stored.StartsWith("#"),
                    Date.Parse(stored.Trim("#"c), CultureInfo.InvariantCulture),
                    Regex.Unescape(stored.Substring(1, stored.Length - 2)))
                propSet.Add(name, New [Property] With {.Value = value})
            End If
        Next
    End Sub

    ' Writes the document back to its file.
    Public Sub Update()
        Dim lines As New List(Of String)
        For Each propSet In PropertySets
            lines.Add("[" & propSet.Key & "]")
            For Each prop In propSet.Value
                If TypeOf prop.Value.Value Is Date Then
                    lines.Add(prop.Key & "=#" & CDate(prop.Value.Value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "#")
                Else
                    lines.Add(prop.Key & "=""" & CStr(prop.Value.Value).Replace("\", "\\").Replace(vbCr, "\r").Replace(vbLf, "\n") & """")
                End If
            Next
        Next
        IO.File.WriteAllLines(path, lines)
    End Sub

End Class

' Stand-in for an Inventor property set: its properties by name; a name it doesn't hold raises an error.
Public Class PropertySet
    Inherits Dictionary(Of String, [Property])
End Class

' Stand-in for an Inventor property.
Public Class [Property]
    Public Property Value As Object
End Class
