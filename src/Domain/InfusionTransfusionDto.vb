Namespace Cylaza.Mediware.CAS.Domain

    ' An infusion / transfusion entry of an admitted patient, with its item lines
    Public Class InfusionTransfusionDto
        Public Property IP_NO As String
        Public Property PT_NO As String
        Public Property ITN_SLNO As Integer
        Public Property ITC_DOCODE As String
        Public Property ITD_STARTTIME As Date
        Public Property ITD_ENDTIME As Date
        Public Property US_CODE As String
        Public Property InTransItem As New List(Of InfusionTransfusionItem)
    End Class

End Namespace
