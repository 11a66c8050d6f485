' Loads one check's print fields from Imprimir_Cheque for the current registration id and shows
' them in the viewer through a Crystal report at 80% zoom.
Imports System.Data
Imports system.data.sqlclient

Public Class FrmICheques

    Friend Sub btnicheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnicheque.Click
        Dim Strsql As String
        Dim daippcheque As SqlDataAdapter
        Dim ds As DataSet

        Dim cr As CRCBDFCord

        ' The period is appended to FechaChk in SQL, so the report receives one ready-made date
        ' string.
        Strsql = "Select chequeNo,PagueseA,MontoUS,MontoMN,MontoLtr,ANO1,FechaChk + 'de ' + @periodo as FechaChk from Imprimir_Cheque where Idregistro=@idregistro"
        daippcheque = New SqlDataAdapter(Strsql, Cnx)
        daippcheque.SelectCommand.Parameters.AddWithValue("@periodo", CStr(VCBPeriodo))
        ' The id is sent as a trimmed string.
        daippcheque.SelectCommand.Parameters.AddWithValue("@idregistro", Trim(CStr(VIDRegistro)))
        ds = New DataSet()
        daippcheque.Fill(ds, "Imprimir_Cheque")

        cr = New CRCBDFCord()
        cr.SetDataSource(ds)
        Mostrar_Reporte(CRV1, cr)
        CRV1.Zoom(Convert.ToInt32(80))
    End Sub

End Class
