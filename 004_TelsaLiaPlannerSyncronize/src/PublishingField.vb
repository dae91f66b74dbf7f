''' <summary>
''' One merge field of a publishing template: the tbMainPlan column or staff function it comes
''' from, its field type (DoWebPublishing's fldType constants), its value and its [tag] in the
''' template.
''' </summary>
Public Class PublishingField
    Public Property FieldName As String
    Public Property FieldType As Integer
    Public Property FieldValue As String
    Public Property MergeFieldName As String
End Class
