''' <summary>
''' User control whose CargarTexto empties the error alert when bitError is True and the processed
''' alert when bitProcesado is True; both default to False, leaving the text unchanged.
''' </summary>
Public Class ctrAlerts
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Public Sub CargarTexto(Optional bitError As Boolean = False, Optional bitProcesado As Boolean = False)
        Select Case bitError
            Case True
                dv_alertErrorID.InnerText = ""
        End Select
        Select Case bitProcesado
            Case True
                dv_alertProcsID.InnerText = ""
        End Select
    End Sub
End Class
