''' <summary>
''' On the first request only, copies eight query-string values (keys fs, tp, og, dn, fi, fv, cl,
''' la) into the inner text of matching page elements, one key per element; Page_Load reaches them
''' through CargaVariables, which only calls QueryString_Reserva.
''' </summary>
Public Class Confim_Tkt
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Postbacks return here, so the elements are not refilled from the query string.
        If IsPostBack Then Exit Sub

        CargaVariables()

    End Sub

    Public Sub CargaVariables()
        QueryString_Reserva()

    End Sub
    Public Sub QueryString_Reserva()
        lb_dtSolctdID.InnerText = Request.QueryString("fs").ToString()
        lb_tipoTktID.InnerText = Request.QueryString("tp").ToString()
        lb_origenID.InnerText = Request.QueryString("og").ToString()
        lb_destinoID.InnerText = Request.QueryString("dn").ToString()
        lb_dtIdaID.InnerText = Request.QueryString("fi").ToString()
        lb_dtVueltaID.InnerText = Request.QueryString("fv").ToString()
        lb_claseID.InnerText = Request.QueryString("cl").ToString()
        lb_laID.InnerText = Request.QueryString("la").ToString()

    End Sub
End Class
