Namespace Cylaza.Mediware.CAS.Core

    ' The look-up lists of the entry page: Code, Name and Verify (Y where the item needs double verification)
    Public Class DictionaryBLL

        Public Function GetItems(ByVal sText As String) As DataTable
            Return GetDataTable("SELECT it_no AS Code, it_name AS Name, it_doubleverify AS Verify FROM items" &
                " WHERE it_name ILIKE '%' || @p0 || '%' ORDER BY it_name", sText)
        End Function

        Public Function GetDoctors(ByVal sText As String) As DataTable
            Return GetDataTable("SELECT do_code AS Code, doc_name AS Name, 'N' AS Verify FROM doctors" &
                " WHERE doc_name ILIKE '%' || @p0 || '%' ORDER BY doc_name", sText)
        End Function

    End Class

End Namespace
