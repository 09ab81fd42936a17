Imports System.Data
Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain

    Public Class PatientBLL

        Private ReadOnly _db As New ClassDbFunctions

        ''' <summary>The patients that match the criteria, with the admission they are in now (IP_NO empty when not admitted).
        ''' schCode "" takes any patient, "A" those now admitted, any other those now admitted whose admission that customer pays.</summary>
        Public Function RetrieveAsDt(ByVal objCriteria As Criteria, ByVal sOrderBy As String, ByVal schCode As String) As DataTable
            Dim sql As String = "SELECT * FROM (SELECT p.PT_NO AS PtNo, p.PTC_NAME AS PtFullName, p.PTC_SEX AS PtGender, p.PTD_DOB AS PtDOB," &
                " p.PTC_MOBILE AS PtMobile, p.PTC_EMAIL AS PtEmail, p.PTC_NATIONALITY AS PtNationality, p.PTC_NATIONALID AS PtNationalId," &
                " IFNULL(p.PTC_PHOTO, '') AS PTPHOTO, IFNULL(a.IP_NO, '') AS IP_NO, IFNULL(a.DMC_SLNO, '') AS DMC_SLNO, a.CU_CODE" &
                " FROM PATIENT p LEFT JOIN IP_ADMISSION a ON a.PT_NO = p.PT_NO AND a.IPD_DISCHARGEDT IS NULL) WHERE 1 = 1"
            Dim values As New List(Of Object)
            For Each c As Criterion In objCriteria
                Dim param As String = "@p" & values.Count
                If TypeOf c.Value Is Date Then
                    sql &= " " & c.Conjunction & " date(" & c.Field & ") " & c.Operator & " date(" & param & ")"
                Else
                    sql &= " " & c.Conjunction & " " & c.Field & " " & c.Operator & " " & param
                End If
                values.Add(If(c.Operator = "LIKE", "%" & c.Value & "%", c.Value))
            Next
            If schCode <> "" Then
                sql &= " AND IP_NO <> ''"
                If schCode <> "A" Then
                    sql &= " AND CU_CODE = @p" & values.Count
                    values.Add(schCode)
                End If
            End If
            Return _db.GetDataTable(sql & " ORDER BY PtNo", values.ToArray)
        End Function

        ''' <summary>The patient number as stored: upper case, a bare number completed with the hospital's prefix and zeros.</summary>
        Public Function PatientNumberConvert(ByVal sPtNo As String) As String
            sPtNo = sPtNo.Trim.ToUpper
            If sPtNo <> "" AndAlso sPtNo.All(AddressOf Char.IsDigit) Then
                Dim settings As HospitalSettingsDto = New SettingsBLL().GetHospitalSettings
                sPtNo = settings.PatientNoPrefix & sPtNo.PadLeft(settings.PatientNoLength - settings.PatientNoPrefix.Length, "0"c)
            End If
            Return sPtNo
        End Function

    End Class

End Namespace
