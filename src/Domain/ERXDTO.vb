Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>A diagnosis or medicine line of an eRx, as the edit dialog hands it to UpdateERXMedicineDetails.</summary>
    Public Class ERXDTO
        ''' <summary>
        ''' Serial number of the eRx. The save deletes each distinct value's diagnoses once, and
        ''' each medicine update matches on it.
        ''' </summary>
        Public Property drslno As String
        Public Property DIA_CODE As String
        Public Property DIA_TYPE As String
        Public Property ORG_DIA_CODE As String
        Public Property ORG_DIA_TYPE As String
        Public Property ORG_DR_SLNO As String
        Public Property IsEdited As Boolean
        ''' <summary>
        ''' A diagnosis row with this set is left out of the re-insert, so it is gone after the
        ''' save.
        ''' </summary>
        Public Property IsRemoved As Boolean
        Public Property IsSaved As Boolean
        Public Property itCode As String
        ''' <summary>
        ''' Item code before the edit. The update finds the line by it, while itCode is the value
        ''' written.
        ''' </summary>
        Public Property preitCode As String
        Public Property ActCode As String
        ''' <summary>
        ''' Numeric values arrive as text. A blank becomes NULL when saved.
        ''' </summary>
        Public Property drnQty As String
        Public Property drnOriginalQty As String
        Public Property itnRate As String
        Public Property disPerc As String
        Public Property duration As String
        Public Property dosage As String
        Public Property days As String
    End Class
End Namespace
