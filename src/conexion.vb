Imports System.Data.SqlClient

''' <summary>
''' The program's connection to SQL Server and the values its forms hand to each other.
''' The server and credentials come from the program's settings (App.config, appSettings).
''' </summary>
Module conexion
    Public servidor As String = System.Configuration.ConfigurationManager.AppSettings("servidor")
    Public aisdb As String = System.Configuration.ConfigurationManager.AppSettings("aisdb")
    Public aisuser As String = System.Configuration.ConfigurationManager.AppSettings("aisuser")
    Public aispass As String = System.Configuration.ConfigurationManager.AppSettings("aispass")

    Public cn As String
    Public CnxSql As SqlConnection
    Public Cnx As SqlConnection

    Public usuario_conectado As String
    Public FechaFinLicencia As Date
    Public textomd5 As String
    Public IDUser As String
    Public NEmpresa As String
    Public VMenuVentas As Integer
    Public VImprSerie As String
    Public FocusTxtFactura As Integer
    Public ISCTipoRegistro As String
    Public Ncliente As Integer
    Public ISFacturacion As Integer
    Public ISProformasSC As Integer
    Public FrmEstadoC As Integer
    Public FrmEstadoP As Integer
    Public IdProvAuto As String
    Public VGCodNomina As Integer
    Public VGVendedor As String
    Public VCBPeriodo As String
    Public VIDRegistro As String
    Public VTCLetras As Integer
    Public VSINuevo As Integer
    Public RCNoFactura, RCCodCliente, RCNCliente, RCMontoPago, RCCodCuenta As String
    Public RCfechaR As Date
    Public RCSerie, RCSerieF As String
    Public ISCOtros As Integer
    Public VMCOtros, VRDGI, VRALC As Decimal

    ''' <summary>
    ''' Builds the connection string and the shared connections; callers open and close them.
    ''' </summary>
    Public Sub Cone(ByVal servidor As String, ByVal db As String, ByVal user As String, ByVal pass As String)
        cn = "Data Source=" & servidor & ";Initial Catalog=" & db & ";User ID=" & user & ";Password=" & pass
        CnxSql = New SqlConnection(cn)
        Cnx = New SqlConnection(cn)
    End Sub
End Module
