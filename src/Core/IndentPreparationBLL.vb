Imports System.Data

Namespace Cylaza.Sysatro.CAS.Core

    Public Class IndentPreparationBLL

        'The suppliers (SU_CODE, SUC_NAME) whose name holds nameFilter; empty gives them all.
        'The callers' other three strings narrow nothing.
        Public Function GetSupplier(ByVal nameFilter As String, ByVal unused1 As String, ByVal unused2 As String, ByVal unused3 As String) As DataTable
            Return CasDatabase.GetTable("SELECT SU_CODE, SUC_NAME FROM SU_MASTER WHERE SUC_NAME LIKE CONCAT('%', @p0, '%') ORDER BY SUC_NAME", If(nameFilter, ""))
        End Function
    End Class
End Namespace
