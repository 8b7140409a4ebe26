Imports System.Configuration
Imports System.Web
Imports System.Web.SessionState
Imports Gizmox.WebGUI.Forms
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a request of their own with a session, as ASP.NET hands it to the code,
''' the pages' start forms as the router makes them, and events sent as a browser sends them.
''' </summary>
Friend Module Pedido
    Friend ReadOnly Cnn As String = ConfigurationManager.ConnectionStrings("cnnIdent").ConnectionString
    Friend ReadOnly Chave As String = MenuDestaquesVM.GeraChave(CInt(ConfigurationManager.AppSettings("AnoLetivo")),
                                                               ConfigurationManager.AppSettings("Programa"))

    ''' <summary>Under Mono, the first HttpContext turns the configuration over to ASP.NET's, which
    ''' needs a host; outside one the tests keep reading their own Tests.dll.config.</summary>
    Private ReadOnly ConfigSystem As Reflection.FieldInfo = GetType(ConfigurationManager).GetField("configSystem",
        Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
    Private ReadOnly ConfigDoTeste As Object = ConfigSystem.GetValue(Nothing)

    Friend Sub NovoPedido(Optional browser As String = Nothing)
        Dim ctx As New HttpContext(New HttpRequest("", "http://localhost/", ""), New HttpResponse(New IO.StringWriter()))
        If browser IsNot Nothing Then
            ctx.Request.Browser = New HttpBrowserCapabilities With {.Capabilities = New Hashtable From {{"browser", browser}}}
        End If
        SessionStateUtility.AddHttpSessionStateToContext(ctx, New HttpSessionStateContainer("id", New SessionStateItemCollection(),
            New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False))
        HttpContext.Current = ctx
        ConfigSystem.SetValue(Nothing, ConfigDoTeste)
    End Sub

    ''' <summary>Nothing stored for the tests' programa and year.</summary>
    Friend Sub BaseVazia()
        Using c As New NpgsqlConnection(Cnn)
            c.Open()
            For Each tabela In {"modelos", "ficheiros"}
                Using cmd As New NpgsqlCommand("DELETE FROM " & tabela & " WHERE chave = @chave", c)
                    cmd.Parameters.AddWithValue("chave", Chave)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>A new session's page, on an empty base unless told otherwise.</summary>
    Friend Function Abrir(pagina As String, Optional limpar As Boolean = True, Optional browser As String = Nothing) As Form
        If limpar Then BaseVazia()
        NovoPedido(browser)
        Return Application.GetPage(pagina)
    End Function

    Friend Sub Enviar(pagina As Form, controlo As String, evento As String, ParamArray campos As String())
        Dim alvo = Application.Find(pagina, controlo)
        Assert.NotNull(alvo)
        Application.Fire(alvo, evento, campos)
    End Sub

    Friend Function Vista(pagina As Form) As String
        Return Application.Render(pagina)
    End Function

    Friend Function Linha(vista As String, controlo As String) As String
        Return vista.Split({vbCrLf, vbLf}, StringSplitOptions.None).First(Function(l) l.TrimStart().StartsWith(controlo & " ("))
    End Function
End Module
