Imports System.Data
Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Carries the hospital-wide values that GetHospitalSettings reads from the HOSPITAL table.
    ''' </summary>
    Public Class HospitalSettingsDto
        ''' <summary>The site path under which PatientPhoto/ is served.</summary>
        Public Property WebImagePath As String
        ''' <summary>
        ''' Prepended to a bare typed number by PatientNumberConvert.
        ''' </summary>
        Public Property PatientNoPrefix As String
        ''' <summary>
        ''' The full length of a patient number, prefix included. For example, with prefix "PT" and
        ''' length 8, "5001" is padded to "005001" and becomes "PT005001".
        ''' </summary>
        Public Property PatientNoLength As Integer
    End Class

    Public Class SettingsBLL

        Public Function GetHospitalSettings() As HospitalSettingsDto
            ' Only the first HOSPITAL row is read. If the table is empty, Rows(0) throws.
            Dim row As DataRow = New ClassDbFunctions().GetDataTable("SELECT PT_PREFIX, PT_LENGTH, WEB_IMAGE_PATH FROM HOSPITAL").Rows(0)
            ' Each column value is converted implicitly to the property's type.
            Return New HospitalSettingsDto With {.PatientNoPrefix = row("PT_PREFIX"), .PatientNoLength = row("PT_LENGTH"), .WebImagePath = row("WEB_IMAGE_PATH")}
        End Function

    End Class

    Public Class HospitalBLL

        ''' <summary>
        ''' Returns every HOSPITAL row with its name, four address lines, phone and email.
        ''' </summary>
        Public Function RetrieveAsDt() As DataTable
            Return New ClassDbFunctions().GetDataTable("SELECT HospitalName, HospitalAddress1, HospitalAddress2, HospitalAddress3, HospitalAddress4, HospitalPhone, HospitalEmail FROM HOSPITAL")
        End Function

    End Class

    Public Class LabResultBLL

        ''' <summary>The hospital's lab outlet code, "" when it has none.</summary>
        Public Function GetLabOutLet(ByVal sHoCode As String) As String
            Dim dt As DataTable = New ClassDbFunctions().GetDataTable("SELECT LB_CODE FROM LAB_OUTLET WHERE HO_CODE = @p0", sHoCode)
            ' Takes the first matching outlet's LB_CODE, or "" when the hospital has no outlet.
            Return If(dt.Rows.Count > 0, dt.Rows(0)("LB_CODE").ToString, "")
        End Function

    End Class

    Public Class MenuBLL

        ''' <summary>A row with CMENU_UNIQUEID for each menu that the user may use in that hospital and module.</summary>
        Public Function GetUserMenuData(ByVal sHoCode As String, ByVal sUserCode As String, ByVal sUserName As String, ByVal sModule As String, ByVal sMenuType As String, ByVal sMenuId As String) As DataTable
            ' Only hospital, user and module filter the rows; sUserName, sMenuType and sMenuId are
            ' not bound. For example, a right held in H2 does not show for a user signed in at H1.
            Return New ClassDbFunctions().GetDataTable("SELECT CMENU_UNIQUEID FROM USER_MENU WHERE HO_CODE = @p0 AND USER_CODE = @p1 AND MODULE_CODE = @p2", sHoCode, sUserCode, sModule)
        End Function

    End Class

End Namespace
