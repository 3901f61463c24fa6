Imports System.Configuration
Imports System.IO

''' <summary>
''' The FTP server of the client attachments (frmAnexosCliente) and product photos
''' (frmCadastrarProduto), read from App.config appSettings of the same names.
''' </summary>
Public Class CfgFTP
    ''' <summary>Server address without a trailing slash, e.g. ftp://host:21.</summary>
    Public ftp As String = ConfigurationManager.AppSettings("ftp")
    ''' <summary>Folder of the client attachments, with leading and trailing slash.</summary>
    Public ftpFolderClienteAttach As String = ConfigurationManager.AppSettings("ftpFolderClienteAttach")
    Public ftpLogin As String = ConfigurationManager.AppSettings("ftpLogin")
    Public ftpPass As String = ConfigurationManager.AppSettings("ftpPass")
    ''' <summary>Local folder, ending in a separator, that attachments are downloaded to; the system temp folder when the setting is empty.</summary>
    Public caminhoPadraoAnexos As String = If(ConfigurationManager.AppSettings("caminhoPadraoAnexos") & "" = "", Path.GetTempPath(), ConfigurationManager.AppSettings("caminhoPadraoAnexos"))
End Class
