Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Reads the admission's row by IP_NO alone; an unknown number yields an empty table.
    ''' </summary>
    Public Class IPConsultBLL
        Public Function Get_IPAdmissDetails(ipNo As String) As DataTable
            Return GetTable("SELECT * FROM IP_ADMISSION WHERE IP_NO = @IpNo", "@IpNo", ipNo)
        End Function
    End Class
End Namespace
