Imports System.Data
Imports System
Imports System.Web.UI.WebControls

Public Class reserva_list_view
    Inherits System.Web.UI.Page

#Region "Variables"

    'Instancias de las clases
    Dim objRequest As New Request 'se crea una instancia de la clase Request

#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("_ses_userBitLogin") = True Then
            If IsPostBack Then Return
            CargaVariables()
        Else
            Response.Redirect("~/Account/login.aspx") 'Se redirecciona a la página de login
        End If
    End Sub

    Sub CargaVariables()
        Call ListarSlctdTkt()
    End Sub

    Sub ListarSlctdTkt()
        'Se le envia el parametro como 0 para que traiga todos los registros (Tickets)
        Dim dt_solitudTkt As DataTable = Nothing
        'se obtiene las solicitudes de hotel

        dt_solitudTkt = objRequest.Listar_SolctdHtl(0)

        'se valida que el objeto no tenga informacion 
        If dt_solitudTkt IsNot Nothing Then
            If dt_solitudTkt.Rows.Count > 0 Then
                'se llena el grid view con la informacion encontrada
                grvSlctdHtlID.DataSource = dt_solitudTkt
                grvSlctdHtlID.DataBind()
                'Se asigna la cantidad de registros consultados
                lbl_cantRegID.InnerText = dt_solitudTkt.Rows.Count.ToString
            End If
        End If
    End Sub

    Protected Sub grvSlctdHtlID_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs)

    End Sub

    ''Gestiona la accion en que el usuario selecciona la opcion de ver el más detalle
    Protected Sub grvSlctdHtlID_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs)

        'se crean las variables necesarias para el proceso
        Dim intPos As Integer = 0
        Dim int_IdSlctd As Integer = 0
        'se valida cual opcion fue seleccionada
        If e.CommandName = "Detalle_Rsva" Then
            'se obtiene el ID del encabezado
            intPos = Convert.ToInt32(e.CommandArgument)

            'capturo el id de la solicitud en el detalle
            int_IdSlctd = grvSlctdHtlID.Rows(intPos).Cells(0).Text
            'se invoca la pagina web para ver el detalle
            Response.Redirect("reserva_detalle.aspx?id=" & int_IdSlctd)

        End If

    End Sub

End Class
