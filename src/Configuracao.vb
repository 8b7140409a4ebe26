Imports System.Configuration
Imports System.Drawing

''' <summary>
''' The module's settings, read from web.config: school year, programa, the footer colours, the
''' user and the two connection strings.
''' </summary>
Friend Module Configuracao
    Friend ReadOnly Property AnoLetivo As Integer
        Get
            ' The setting is read again on every access, and text that is not a whole number makes
            ' CInt throw.
            Return CInt(ConfigurationManager.AppSettings("AnoLetivo"))
        End Get
    End Property

    Friend ReadOnly Property Programa As String
        Get
            Return ConfigurationManager.AppSettings("Programa")
        End Get
    End Property

    Friend ReadOnly Property CorFundo As Color
        Get
            ' FromHtml takes either "#RRGGBB" or a colour name, so "#FFFFFF" gives white; a
            ' missing key gives Color.Empty rather than an error.
            Return ColorTranslator.FromHtml(ConfigurationManager.AppSettings("CorFundo"))
        End Get
    End Property

    Friend ReadOnly Property CorFooter As Color
        Get
            Return ColorTranslator.FromHtml(ConfigurationManager.AppSettings("CorFooter"))
        End Get
    End Property

    Friend ReadOnly Property User As String
        Get
            Return ConfigurationManager.AppSettings("User")
        End Get
    End Property

    Friend ReadOnly Property CnnIdent As String
        Get
            ' If the connection string is not defined, ConnectionStrings returns Nothing and
            ' reading .ConnectionString throws NullReferenceException. CnnImagens below works the
            ' same way.
            Return ConfigurationManager.ConnectionStrings("cnnIdent").ConnectionString
        End Get
    End Property

    Friend ReadOnly Property CnnImagens As String
        Get
            Return ConfigurationManager.ConnectionStrings("cnnImagens").ConnectionString
        End Get
    End Property
End Module
