Namespace Cylaza.Mediware.CAS.Domain
    Public Class PatientBLL
        ''' <summary>
        ''' The patient number as the patients' table holds it: typed numbers match without their letters, leading
        ''' zeros or case ("pt12" or "12" for "PT000012"); a number that matches none is handed back as typed.
        ''' </summary>
        Public Function PatientNumberConvert(ByVal typed As String) As String
            Const Prefix As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0"
            Dim found As Object = PharmacyDb.Scalar(
                "SELECT PT_NO FROM PATIENT WHERE UPPER(PT_NO) = UPPER(@p0)" &
                " OR LTRIM(UPPER(PT_NO), @p1) = LTRIM(UPPER(@p0), @p1) AND LTRIM(UPPER(@p0), @p1) <> ''" &
                " ORDER BY UPPER(PT_NO) = UPPER(@p0) DESC LIMIT 1", typed, Prefix)
            If found Is Nothing OrElse IsDBNull(found) Then Return typed
            Return found.ToString()
        End Function
    End Class
End Namespace
