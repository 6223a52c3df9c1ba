Namespace Cylaza.Sysatro.CAS.Domain
    'One damage entry: the lines that the page saves together
    Public Class LLDamageEntryDto
        Public Property ItemList As List(Of LLDamageEntrylist)
    End Class

    'One damage line, as the page hands it from its hidden fields
    Public Class LLDamageEntrylist
        Public Property MHCode As String
        Public Property UserCode As String
        Public Property Itemcode As String
        Public Property Qty As Decimal
        Public Property Remark As String
        Public Property LDCCancel As String
        Public Property oldslno As Integer
        'Return serials: "" for a line that is not an approved return
        Public Property SlNo As String
        Public Property ItemSlNo As String
        Public Property Type As String
    End Class
End Namespace
