Imports System.Data

Namespace Cylaza.Sysatro.CAS.Core

    Public Class PharmacyStoreBLL

        'The hospital's inventory settings row; HON_DECIMAL is the decimal places of quantities.
        Public Function GetInventorySettingsForHospital() As DataTable
            Return CasDatabase.GetTable("SELECT HO_CODE, HON_DECIMAL FROM HO_SETTINGS ORDER BY HO_CODE LIMIT 1")
        End Function
    End Class
End Namespace
