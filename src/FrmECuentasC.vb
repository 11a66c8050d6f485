''' <summary>
''' The customer statement (CRECuentasC), shown in the CRVResumenDC viewer of the designer part. The
''' orders forms (FrmOrdenes, FrmDigital) hand it the report.
''' </summary>
Public Class FrmECuentasC

End Class
