' Stand-in for Inventor's Application: Inventor counts as running with a document open when the
' environment variable INVENTOR_DOCUMENT names a document file, which becomes the ActiveDocument.
<System.Runtime.InteropServices.ProgId("Inventor.Application")>
Public Class Application

    Public ReadOnly Property ActiveDocument As DrawingDocument
    Public ReadOnly Property ActiveDocumentType As DocumentTypeEnum

    Public Sub New()
        Dim path As String = Environment.GetEnvironmentVariable("INVENTOR_DOCUMENT")
        ActiveDocument = New DrawingDocument(path)
        Select Case IO.Path.GetExtension(path).ToLowerInvariant()
            Case ".idw", ".dwg"
                ActiveDocumentType = DocumentTypeEnum.kDrawingDocumentObject
            Case Else
                ActiveDocumentType = DocumentTypeEnum.kPartDocumentObject
        End Select
    End Sub

End Class

' Stand-in for Inventor's document kinds, with Inventor's values.
Public Enum DocumentTypeEnum
    kPartDocumentObject = 12290
    kDrawingDocumentObject = 12292
End Enum
