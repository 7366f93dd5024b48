Namespace Cylaza.Mediware.CAS.Domain

    ' One item line of an infusion / transfusion entry
    Public Class InfusionTransfusionItem
        Public Property IT_NO As String
        Public Property ITN_QTY As Decimal
        Public Property ITC_REMARKS As String
        ''' <summary>
        ''' Text; empty marks a line not yet stored, which Update_InTrans_Fusion numbers after the
        ''' highest stored line.
        ''' </summary>
        Public Property ITN_ORDER As String
        ''' <summary>
        ''' C means cancelled; insert stores null as I.
        ''' </summary>
        Public Property ITN_CANCEL As String
        Public Property ITC_DOUBLEVERIFIED As String
        Public Property ITC_DOUBLEVERIFYUSCODE As String
        Public Property ITD_DOUBLEVERIFYTIME As Date?
        Public Property EDT_DATE As Date?
    End Class

End Namespace
