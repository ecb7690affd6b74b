Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization

Public Class test1
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub Button1_Click(sender As Object, e As EventArgs)
        ' Reads the raw posted value by UniqueID, the name under which the browser submits the
        ' field, rather than through the control's properties.
        Dim name As String = Request.Form(txtSearch.UniqueID)
        Dim aeropuertoId As String = Request.Form(hfCustomerId.UniqueID)
        ' Both values are JavaScript-string-encoded before going inside the single-quoted alert
        ' literal, and the script runs when the page loads after the postback.
        ClientScript.RegisterStartupScript(Me.GetType(), "alert", "alert('Name: " & System.Web.HttpUtility.JavaScriptStringEncode(name) & "\nID: " & System.Web.HttpUtility.JavaScriptStringEncode(aeropuertoId) & "');", True)

    End Sub

    ''' <summary>
    ''' Page methods must be Shared so ASP.NET can call them from client script without a page
    ''' instance.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function GetAeropuertos(prefix As String) As String()
        Dim aeropuertos As List(Of String) = New List(Of String)()
        Using con As New SqlConnection()
            con.ConnectionString = ConfigurationManager.ConnectionStrings("db-server").ConnectionString
            Using cmd As New SqlCommand()
                ' Only Ciudad is prefix-matched, so "Lim" finds cities starting with Lim.
                cmd.CommandText = "SELECT *,Pais + ' ' + Ciudad + ', ' + NombreAeropuerto AS Name FROM QVTAG.dbo.QV_Aeropuertos WHERE Ciudad like @SEARCHTEXT + '%' "
                cmd.Parameters.AddWithValue("@SEARCHTEXT", prefix)
                cmd.Connection = con
                con.Open()
                Using sdr As SqlDataReader = cmd.ExecuteReader()
                    While sdr.Read()
                        ' Each row becomes "Name-Id", e.g. Name "Peru Lima, X" with Id "LIM" gives
                        ' "Peru Lima, X-LIM".
                        aeropuertos.Add(String.Format("{0}-{1}", sdr("Name"), sdr("Id_CodAeropuerto")))
                    End While
                End Using
                con.Close()
            End Using
        End Using
        ' An empty array is returned when no city matches.
        Return aeropuertos.ToArray()
    End Function


End Class
