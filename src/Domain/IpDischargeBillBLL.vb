Imports System.Data
Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Reads and changes the customer that pays for an inpatient admission.
    ''' </summary>
    Public Class IpDischargeBillBLL

        Private ReadOnly _db As New ClassDbFunctions

        ''' <summary>The admission's bill type, customer, approval, scheme and policy.</summary>
        Public Function GET_IPADMISDATA(ByVal sIpNo As String, ByVal sHoCode As String) As DataTable
            ' The admission must match both the IP number and the hospital code. The LEFT JOINs
            ' keep the row when its customer or scheme is absent.
            Return _db.GetDataTable("SELECT a.PTC_TYPE, c.CUC_NAME AS Customer, a.CU_CODE, a.IPC_CUSTAPPROVALNO, a.IPD_CUSTAPPROVALDT, a.DMC_SLNO," &
                " a.SC_CODE, s.SCC_DESC, a.INS_SLNO FROM IP_ADMISSION a LEFT JOIN CUSTOMER c ON c.CU_CODE = a.CU_CODE" &
                " LEFT JOIN SCHEME s ON s.SC_CODE = a.SC_CODE WHERE a.IP_NO = @p0 AND a.HO_CODE = @p1", sIpNo, sHoCode)
        End Function

        ''' <summary>Changes the customer who pays the patient's admission: "1" when saved, "D" when the discharge bill
        ''' is prepared (nothing changes), "0" when the patient has no such admission.</summary>
        Public Function ChangeIPCustomer(ByVal sIpNo As String, ByVal sPtNo As String, ByVal sCuCode As String, ByVal sBillType As String,
                                         ByVal sApprovalNo As String, ByVal approvalDate As Date, ByVal sSchemeCode As String,
                                         ByVal sOldSchemeCode As String, ByVal sInsSlno As String) As String
            ' Matching on PT_NO as well means an admission number paired with another patient
            ' finds no row. For example, IP13001 with PT013999 returns "0".
            Dim dt As DataTable = _db.GetDataTable("SELECT IPC_DISBILLNO FROM IP_ADMISSION WHERE IP_NO = @p0 AND PT_NO = @p1", sIpNo, sPtNo)
            If dt.Rows.Count = 0 Then Return "0"
            ' This check runs before the update, so an admission whose discharge bill number is
            ' set is never changed.
            If Not IsDBNull(dt.Rows(0)("IPC_DISBILLNO")) Then Return "D"
            ' @p0 and @p1 are the keys, and @p2 to @p7 are the new values. Date.MinValue, which a
            ' failed date parse leaves behind, is stored as NULL. sOldSchemeCode is not used.
            _db.ExecuteNonQuery("UPDATE IP_ADMISSION SET PTC_TYPE = @p2, CU_CODE = @p3, IPC_CUSTAPPROVALNO = @p4, IPD_CUSTAPPROVALDT = @p5," &
                " SC_CODE = @p6, INS_SLNO = @p7 WHERE IP_NO = @p0 AND PT_NO = @p1", sIpNo, sPtNo, sBillType, sCuCode, sApprovalNo,
                If(approvalDate = Date.MinValue, DBNull.Value, CObj(approvalDate)), sSchemeCode, sInsSlno)
            ' "1" is returned whatever row count the update reports.
            Return "1"
        End Function

    End Class

End Namespace
