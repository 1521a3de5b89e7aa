Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>Indent data; the stock adjustment page uses only the clinic header.</summary>
    Public Class IndentBLL

        ''' <summary>The hospital or clinic row of the code, with its name as Mhc_Desc.</summary>
        Public Function GetClinic(ByVal hoCode As String) As DataTable
            Return Query("Clinic", "SELECT MHC_DESC AS Mhc_Desc FROM MST_HOSPITAL WHERE MH_CODE = @ho", "@ho", hoCode)
        End Function

    End Class

End Namespace
