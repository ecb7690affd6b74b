' A script-callable web method takes a typed prefix and returns every domestic airport whose city
' starts with it, each as a "city-code" string, from one parameterized query; the page's own load
' handler is empty.
Imports System.Data.SqlClient
Imports System.Web.Services

Public Class test2
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    <WebMethod()>
    Public Shared Function GetCustomers(ByVal prefix As String) As String()
        Dim objRequest As New Request
        objRequest.ListarTipoAsiento()
        Dim clientes As List(Of String) = New List(Of String)()
        Using con As SqlConnection = New SqlConnection()
            con.ConnectionString = ConfigurationManager.ConnectionStrings("dbserver-QVTA_FV").ConnectionString
            Using cmd As SqlCommand = New SqlCommand()
                ' Nacional = 1 keeps domestic rows only; the prefix is bound as a parameter and
                ' '%' is appended in SQL, so "Lim" matches any city beginning with "Lim".
                cmd.CommandText = "SELECT *, Ciudad AS Name FROM QVTAG.dbo.QV_Aeropuertos WHERE Nacional = 1 AND Ciudad like @SEARCHTEXT + '%' "
                cmd.Parameters.AddWithValue("@SEARCHTEXT", prefix)
                cmd.Connection = con
                con.Open()
                Using sdr As SqlDataReader = cmd.ExecuteReader()
                    While sdr.Read()
                        ' Each row becomes city and airport code joined by a hyphen, e.g. Lima
                        ' with LIM gives "Lima-LIM".
                        clientes.Add(String.Format("{0}-{1}", sdr("Name"), sdr("Id_CodAeropuerto")))
                    End While
                End Using
                con.Close()


            End Using

        End Using
        Return clientes.ToArray
    End Function

End Class
