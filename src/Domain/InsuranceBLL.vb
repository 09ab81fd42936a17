Imports System.Data
Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain

    Public Class InsuranceBLL

        Private ReadOnly _db As New ClassDbFunctions

        ''' <summary>The patient's policies, with the expiry (IND_PTO) as dd/MM/yyyy.</summary>
        Public Function LoadInsuranceDetails(ByVal sPtNo As String, ByVal sInsSlno As String) As DataTable
            ' The LEFT JOINs keep a policy that has no TPA or company, with the missing names
            ' returned as null. Only sPtNo is bound, so every policy of the patient comes back,
            ' ordered by INS_SLNO.
            Return _db.GetDataTable("SELECT t.CUC_NAME AS TPANAME, c.CUC_NAME AS INSCOMPANY, i.INS_SLNO, i.INC_USED, i.POLICYNAME, i.INS_POLICYNO," &
                " strftime('%d/%m/%Y', i.IND_PTO) AS IND_PTO FROM PATIENT_INSURANCE i LEFT JOIN CUSTOMER t ON t.CU_CODE = i.TPA_CODE" &
                " LEFT JOIN CUSTOMER c ON c.CU_CODE = i.CU_CODE WHERE i.PT_NO = @p0 ORDER BY i.INS_SLNO", sPtNo)
        End Function

        ''' <summary>The patient's bills dated from fromDate to toDate.</summary>
        Public Function GetPreviousBill(ByVal sPtNo As String, ByVal dType As String, ByVal fromDate As Date, ByVal toDate As Date, ByVal sModule As String) As DataTable
            ' Wrapping both sides in date() compares whole days, so a bill at any time on toDate
            ' is included. dType and sModule take no part in the query.
            Return _db.GetDataTable("SELECT b.MODULE AS Module, b.OPDATE, b.OPNO, p.PTC_NAME AS PatientName, b.DUEAMOUNT, b.NETAMOUNT" &
                " FROM BILL b JOIN PATIENT p ON p.PT_NO = b.PT_NO WHERE b.PT_NO = @p0 AND date(b.OPDATE) BETWEEN date(@p1) AND date(@p2)" &
                " ORDER BY b.OPDATE, b.OPNO", sPtNo, fromDate, toDate)
        End Function

    End Class

End Namespace
