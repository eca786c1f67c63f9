Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' The pharmacy's eRx business layer: each method returns the columns that the eRx linking page reads.
    ''' </summary>
    Public Class PharmacyBLL

        ''' <summary>
        ''' Shared column list for the eRx listing. The LEFT JOINs keep an eRx whose patient or
        ''' doctor row is missing, with a null name. DR_SLNO is renamed drslno for the page.
        ''' </summary>
        Private Const ErxSelect As String =
            "SELECT e.ERXUPID, e.DRC_CANCEL, e.PT_NO, e.TRANSDATE, p.PTC_PTNAME, d.DOC_NAME, e.DO_CODE, e.ERXREFNO," &
            " e.MEMBERID, e.DR_SLNO AS drslno, e.CURRENT_STAT, e.IN_CODE" &
            " FROM ERX e LEFT JOIN PATIENT p ON p.PT_NO = e.PT_NO LEFT JOIN DOCTOR d ON d.DO_CODE = e.DO_CODE"

        ''' <summary>The pharmacy's eRx received from fromDate to toDate (whole days), or the one eRx drSlno when given.</summary>
        Public Function GetErxDetails(ByVal phCode As String, ByVal fromDate As Date, ByVal toDate As Date, ByVal drSlno As String) As DataTable
            ' date() drops the time, so both ends count as whole days. With fromDate 1 Jan and
            ' toDate 2 Jan, an eRx stamped 2 Jan 23:59 is still listed. A Nothing drSlno becomes
            ' "", which makes @p3 = '' true and turns that filter off. Newest eRx come first.
            Return PharmacyDb.Query(ErxSelect &
                " WHERE e.PH_CODE = @p0 AND date(e.TRANSDATE) BETWEEN date(@p1) AND date(@p2) AND (@p3 = '' OR e.DR_SLNO = @p3)" &
                " ORDER BY e.TRANSDATE DESC, e.DR_SLNO DESC",
                phCode, fromDate.ToString("yyyy-MM-dd"), toDate.ToString("yyyy-MM-dd"), If(drSlno, ""))
        End Function

        ''' <summary>
        ''' One CURRENT_STAT row per eRx with that upload id, or an empty table when there is none.
        ''' </summary>
        Public Function Chkcurstat(ByVal erxUpId As String) As DataTable
            Return PharmacyDb.Query("SELECT CURRENT_STAT FROM ERX WHERE ERXUPID = @p0", erxUpId)
        End Function

        ''' <summary>The eRx's diagnoses as saved rows; ItemSlno numbers them 1..n in the order shown.</summary>
        Public Function LoadDiagnosis(ByVal drslno As String) As DataTable
            ' Any DIA_TYPE other than 1 reads SECONDARY. ROW_NUMBER uses the same order as the
            ' result, so ItemSlno equals the row's position. The constant Saved/Removed/Edited
            ' flags mark every row as already stored.
            Return PharmacyDb.Query(
                "SELECT i.ICC_DESC, g.DIA_CODE, g.DIA_TYPE," &
                " CASE g.DIA_TYPE WHEN 1 THEN 'PRIMARY' ELSE 'SECONDARY' END AS DIA_TYPEDESC, g.DR_SLNO," &
                " ROW_NUMBER() OVER (ORDER BY g.DIA_TYPE, g.DG_SLNO) AS ItemSlno, 1 AS Saved, 0 AS Removed, 0 AS Edited," &
                " g.DG_SLNO AS ProMastSlNo" &
                " FROM ERX_DIAGNOSIS g LEFT JOIN ICD_MASTER i ON i.DIA_CODE = g.DIA_CODE" &
                " WHERE g.DR_SLNO = @p0 ORDER BY g.DIA_TYPE, g.DG_SLNO", drslno)
        End Function

        ''' <summary>
        ''' One row per eRx with that serial. The joins leave the patient and doctor fields null
        ''' when there is no match.
        ''' </summary>
        Public Function LoadERXPatientDetails(ByVal drslno As String) As DataTable
            Return PharmacyDb.Query(
                "SELECT e.PT_NO, p.PTC_PTNAME, e.MEMBERID, p.EMIRATESID, e.DRD_DATE, d.DOC_NAME AS doc_name, e.ERXREFNO" &
                " FROM ERX e LEFT JOIN PATIENT p ON p.PT_NO = e.PT_NO LEFT JOIN DOCTOR d ON d.DO_CODE = e.DO_CODE" &
                " WHERE e.DR_SLNO = @p0", drslno)
        End Function

        Public Function GetPriorauthmaster(ByVal drslno As String) As DataTable
            ' Highest PA_SLNO first, so the first row is the latest prior authorization of the
            ' eRx.
            Return PharmacyDb.Query("SELECT PA_SLNO, DR_SLNO, CU_CODE FROM PRIORAUTH_MAST WHERE DR_SLNO = @p0 ORDER BY PA_SLNO DESC", drslno)
        End Function

        Public Function GetCustomername(ByVal cuCode As String) As DataTable
            Return PharmacyDb.Query("SELECT CU_CODE, CUC_NAME FROM CUSTOMER WHERE CU_CODE = @p0", cuCode)
        End Function

        Public Function LoadERXMedicineDetails(ByVal drslno As String) As DataTable
            ' ROWID order lists the lines in the order they were inserted. The molecule is reached
            ' through the item, so a line with an unknown item has no molecule alias.
            Return PharmacyDb.Query(
                "SELECT m.DR_SLNO, m.IT_CODE, i.ITC_DESC AS itc_desc, i.MC_CODE, c.MCC_ALIAS, m.ACT_CODE AS act_code," &
                " m.DRN_QTY, m.ITN_RATE, m.PTN_DISPER AS ptn_disper, m.DOSAGE, m.DURATION, m.DAYS AS days" &
                " FROM ERX_MEDICINE m LEFT JOIN ITEM i ON i.IT_CODE = m.IT_CODE LEFT JOIN MOLECULE c ON c.MC_CODE = i.MC_CODE" &
                " WHERE m.DR_SLNO = @p0 ORDER BY m.ROWID", drslno)
        End Function

        Public Function GetParamDetails(ByVal hoCode As String, ByVal phCode As String) As DataTable
            ' Empty table when the head office and pharmacy pair has no parameter row.
            Return PharmacyDb.Query("SELECT PHC_PRIORAPPR_WITHOUTSTOCK FROM PH_PARAM WHERE HO_CODE = @p0 AND PH_CODE = @p1", hoCode, phCode)
        End Function

        ''' <summary>
        ''' Saves the edit dialog: the eRx's diagnoses become the rows handed in that are not removed, in their order;
        ''' each medicine line (found by its eRx and its item before the edit) takes the values handed in.
        ''' </summary>
        Public Function UpdateERXMedicineDetails(ByVal diagnoses As List(Of ERXDTO), ByVal medicines As List(Of ERXDTO)) As Boolean
            ' Deletes, inserts and updates share one connection and transaction. Every distinct
            ' drslno in the list is cleared, including one whose rows are all marked removed. An
            ' empty diagnosis list leaves the diagnoses untouched.
            Using connection = PharmacyDb.Open(), transaction = connection.BeginTransaction()
                For Each drslno As String In diagnoses.Select(Function(d) d.drslno).Distinct()
                    PharmacyDb.Command(connection, "DELETE FROM ERX_DIAGNOSIS WHERE DR_SLNO = @p0", {drslno}).ExecuteNonQuery()
                Next
                ' Rows are inserted in list order. Removed rows only served to name the eRx to
                ' clear.
                For Each diagnosis As ERXDTO In diagnoses.Where(Function(d) Not d.IsRemoved)
                    PharmacyDb.Command(connection, "INSERT INTO ERX_DIAGNOSIS (DR_SLNO, DIA_CODE, DIA_TYPE) VALUES (@p0, @p1, @p2)",
                        {diagnosis.drslno, diagnosis.DIA_CODE, diagnosis.DIA_TYPE}).ExecuteNonQuery()
                Next
                ' Matching on preitCode lets the edit change a line's item. A line whose old item
                ' is not found updates nothing and raises no error. Two lines of one eRx with the
                ' same item would both take the values.
                For Each medicine As ERXDTO In medicines
                    PharmacyDb.Command(connection,
                        "UPDATE ERX_MEDICINE SET IT_CODE = @p0, ACT_CODE = @p1, DRN_QTY = @p2, ITN_RATE = @p3, PTN_DISPER = @p4," &
                        " DOSAGE = @p5, DURATION = @p6, DAYS = @p7 WHERE DR_SLNO = @p8 AND IT_CODE = @p9",
                        {medicine.itCode, medicine.ActCode, Number(medicine.drnQty), Number(medicine.itnRate), Number(medicine.disPerc),
                         medicine.dosage, medicine.duration, Number(medicine.days), medicine.drslno, medicine.preitCode}).ExecuteNonQuery()
                Next
                ' Commit is reached only when every command ran. If one throws, the transaction is
                ' disposed uncommitted, and the tests show the eRx's diagnoses kept as before. A
                ' failure surfaces as an exception, so True means success.
                transaction.Commit()
            End Using
            Return True
        End Function

        ''' <summary>Medicine lines of the eRx whose rate is still to be set.</summary>
        Public Function CheckRateUpdationStatus(ByVal drslno As String) As Integer
            ' Counts lines with a null, zero or negative rate. 0 means every line is priced.
            Return CInt(PharmacyDb.Scalar("SELECT COUNT(*) FROM ERX_MEDICINE WHERE DR_SLNO = @p0 AND (ITN_RATE IS NULL OR ITN_RATE <= 0)", drslno))
        End Function

        Public Function CheckerxBilledCount(ByVal erxrefno As String) As Integer
            Return BillCount(erxrefno, "CASH")
        End Function

        Public Function CheckerxCreditBilledCount(ByVal erxrefno As String) As Integer
            Return BillCount(erxrefno, "CREDIT")
        End Function

        Private Function BillCount(ByVal erxrefno As String, ByVal billType As String) As Integer
            ' Only bills not cancelled ('N') of the given type are counted.
            Return CInt(PharmacyDb.Scalar("SELECT COUNT(*) FROM BILL_MAST WHERE ERXREFNO = @p0 AND BMC_TYPE = @p1 AND BMC_CANCEL = 'N'", erxrefno, billType))
        End Function

        ''' <summary>The patient's bills of the eRx, each with the quantity sold and not yet returned (bdnqty).</summary>
        Public Function CheckErxMedicineReturnStatus(ByVal erxrefno As String, ByVal ptno As String) As DataTable
            ' For each live bill, quantity sold minus quantity returned. IFNULL turns a missing
            ' sum into 0. Sold 10 with 4 returned gives 6; sold 10 with no returns gives 10.
            Return PharmacyDb.Query(
                "SELECT b.BMC_SLNO AS bmc_slno," &
                " IFNULL((SELECT SUM(BDN_QTY) FROM BILL_DETAIL WHERE BMC_SLNO = b.BMC_SLNO), 0)" &
                " - IFNULL((SELECT SUM(BRN_QTY) FROM BILL_RETURN WHERE BMC_SLNO = b.BMC_SLNO), 0) AS bdnqty" &
                " FROM BILL_MAST b WHERE b.ERXREFNO = @p0 AND b.PT_NO = @p1 AND b.BMC_CANCEL = 'N' ORDER BY b.BMC_SLNO", erxrefno, ptno)
        End Function

        Public Function GetERXDispenseDetails(ByVal erxrefno As String) As DataTable
            ' Inner join, so a bill is listed once for each eRx row carrying its reference number.
            Return PharmacyDb.Query(
                "SELECT b.PT_NO AS pt_no, e.ERXUPID, b.ERXREFNO AS erxrefno, e.DR_SLNO AS drslno, b.BMD_DATE AS bmd_date," &
                " b.BM_NO AS bm_no, b.HOC_PTNAME AS hoc_ptname, b.BMN_NETAMT AS bmn_netamt" &
                " FROM BILL_MAST b JOIN ERX e ON e.ERXREFNO = b.ERXREFNO" &
                " WHERE b.ERXREFNO = @p0 AND b.BMC_CANCEL = 'N' ORDER BY b.BMD_DATE", erxrefno)
        End Function

        ''' <summary>Records that the eRx has been dispensed.</summary>
        Public Function UpdateDispenseStatus(ByVal erxrefno As String) As Boolean
            Using connection = PharmacyDb.Open()
                ' Stamps the server's current time. Returns False when no eRx has that reference
                ' number.
                Return PharmacyDb.Command(connection, "UPDATE ERX SET DRC_DISPENSED = 'Y', DRD_DISPENSED = @p1 WHERE ERXREFNO = @p0",
                    {erxrefno, DateTime.Now}).ExecuteNonQuery() > 0
            End Using
        End Function

        Public Function GetAllergeticMedicineDetails(ByVal ptno As String) As DataTable
            Return PharmacyDb.Query("SELECT MEDDESC AS meddesc, GEN_DESC AS gen_desc, OTHERALLERGY AS otherallergy FROM PATIENT_ALLERGY WHERE PT_NO = @p0", ptno)
        End Function

        Public Function GetphDate(ByVal counter As String) As DataTable
            Return PharmacyDb.Query("SELECT PHD_WDATE FROM PH_COUNTER WHERE PHC_COUNTER = @p0", counter)
        End Function

        Public Function GetphInsurance() As DataTable
            Return PharmacyDb.Query("SELECT IN_CODE, INC_DESC FROM INSURANCE ORDER BY INC_DESC")
        End Function

        ''' <summary>
        ''' A blank or whitespace value becomes Nothing, which Command sends as DBNull, so the
        ''' column is set to NULL. Other text is passed trimmed and the column's affinity decides
        ''' how SQLite stores it.
        ''' </summary>
        Private Shared Function Number(ByVal text As String) As Object
            If String.IsNullOrWhiteSpace(text) Then Return Nothing
            Return text.Trim()
        End Function
    End Class
End Namespace
