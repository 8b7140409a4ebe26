' Holds the editable highlight settings for one school year and program. The constructor derives a
' key from both and loads the stored highlight section under that key, or starts a new one. It
' also keeps the colours and an image store for the logo. The other methods read and change that
' in-memory section's two names and two highlight lists directly, and nothing here saves it back.
' The shared MostraMensagemLogin builds a temporary instance to collect what a login footer shows.
Option Strict On
Imports GalmelioMais.Core.Extensions
Imports System.Drawing

Public Class MenuDestaquesVM

    ''' <summary>
    ''' In-memory section loaded or created in the constructor; every getter, setter and list method
    ''' below works on this same object.
    ''' </summary>
    Dim objGlobal As CyvaTec.Destaques.SeccaoDeDestaquesDaAplicacao
    Dim key As String
    Dim CorGeral, CorBarra As Color
    Dim ficheiros As FicheirosDB
    Dim cnnImagens, username As String

    ''' <summary>
    ''' The key is computed first because both the image store lookups and the model load depend on
    ''' it; cnnImagem feeds the image store and cnnIdent the model store.
    ''' </summary>
    Sub New(anoLetivo As Integer, programa As String, corFundo As Color, corFooter As Color, cnnImagem As String, cnnIdent As String, user As String)
        key = GeraChave(anoLetivo, programa)
        ficheiros = New FicheirosDB(cnnImagem)
        username = user
        CorGeral = corFundo
        CorBarra = corFooter

        'obter objecto do Destaques:
        Dim m As New NewModelPersistence_(cnnIdent)

        ' A Nothing result means nothing is stored under the key yet, so a fresh section for this
        ' year and program is used instead.
        Dim r = m.DeSerializeModel(Of Destaques.SeccaoDeDestaquesDaAplicacao)(key)
        objGlobal = If(r Is Nothing, New Destaques.SeccaoDeDestaquesDaAplicacao(anoLetivo, programa), r)
    End Sub

    Function VerificaSeTemImagemEscola() As Boolean
        Return ficheiros.VerificaSeTemImagem(key)
    End Function

    Sub ApagarImagem()
        ficheiros.ApagarImagem(key)
    End Sub

    Function GetDestaques() As Destaques.SeccaoDeDestaquesDaAplicacao
        Return objGlobal
    End Function

    Public Function CorGeralPreVisualizar() As Color
        Return CorGeral
    End Function

    Public Function CorBarraPreVisualizar() As Color
        Return CorBarra
    End Function
    ''' <summary>
    ''' Joins program, a fixed marker and the year, e.g. programa "P" and anoLetivo 7 give
    ''' "P#Destaques#7". The same inputs give the same key.
    ''' </summary>
    Public Shared Function GeraChave(anoLetivo As Integer, programa As String) As String
        Return programa + "#Destaques#" + CStr(anoLetivo)
    End Function

    ''' <summary>
    ''' Editar nome secção 1
    ''' </summary>
    ''' <param name="nome"></param>
    ''' <remarks></remarks>
    Sub SetNomeSeccao1(nome As String)
        objGlobal.seccao1 = nome
    End Sub

    Sub SetNomeSeccao2(nome As String)
        objGlobal.seccao2 = nome
    End Sub

    ''' <summary>
    ''' Devolve o nome da secção 1
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function DaNomeSeccao1() As String
        Return objGlobal.seccao1
    End Function


    Public Function DanomeSeccao2() As String
        Return objGlobal.seccao2
    End Function

    ''' <summary>
    ''' devolve lista com destaques da seccão1
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DaListaDestaquesSeccao1() As List(Of Destaques.Destaque)
        Return objGlobal.LDestaques1
    End Function

    Public Function DaListaDestaquesSeccao2() As List(Of Destaques.Destaque)

        Return objGlobal.LDestaques2
    End Function

    ''' <summary>
    ''' desativa destaque por defeito antes de activar um novo.
    ''' Só pode estar activo um destaque por defeito por secção
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DesativaDestaque1()
        ' Clears every flag so that, once a caller sets Ativo on one entry, DaDestaqueAtivo1 finds
        ' that entry as the first active one.
        For Each x In objGlobal.LDestaques1
            x.Ativo = False
        Next

    End Sub

    Public Sub DesativaDestaque2()
        For Each x In objGlobal.LDestaques2
            x.Ativo = False
        Next
    End Sub

    ''' <summary>
    ''' apaga destaque da seccão 1
    ''' </summary>
    ''' <param name="destaque">desctaque a eliminar</param>
    ''' <remarks></remarks>
    Sub ApagaDestaque1(destaque As Destaques.Destaque)
        ' List.Remove drops the first entry equal to the argument and does nothing if none
        ' matches; its Boolean result is discarded.
        objGlobal.LDestaques1.Remove(destaque)
    End Sub

    ''' <summary>
    ''' apaga destaque da seccão2
    ''' </summary>
    ''' <param name="destaque">desctaque a eliminar</param>
    ''' <remarks></remarks>
    Sub ApagaDestaque2(destaque As Destaques.Destaque)
        objGlobal.LDestaques2.Remove(destaque)
    End Sub

    ''' <summary>
    ''' The key parameter hides the key field, so the caller chooses the key the file is stored
    ''' under.
    ''' </summary>
    Sub SendFileToSaveToDB(strFilePath As String, key As String)
        ficheiros.SendFileToSaveToDB(strFilePath, key)
    End Sub

    Function DaDestaqueAtivo1() As Destaques.Destaque
        ' Takes the first entry with Ativo set. With none, a blank inactive highlight is returned
        ' so callers get an object instead of Nothing.
        Dim r = objGlobal.LDestaques1.FirstOrDefault(Function(x) x.Ativo)
        Return If(r Is Nothing, New Destaques.Destaque("", "", "", False), r.DeepClone())
    End Function

    Function DaDestaqueAtivo2() As Destaques.Destaque
        Dim r = objGlobal.LDestaques2.FirstOrDefault(Function(x) x.Ativo)
        Return If(r Is Nothing, New Destaques.Destaque("", "", "", False), r.DeepClone())
    End Function

    Public Function CriarDestaque(NomeSeccao As String, Titulo As String, Mensagem As String, Seccao As Integer) As Destaques.Destaque

        ' New highlights start inactive. Seccao 1 appends to list 1, and any other value, e.g. 0
        ' or 3, appends to list 2.
        Dim a As New Destaques.Destaque(NomeSeccao, Titulo, Mensagem, False)
        If Seccao = 1 Then
            objGlobal.LDestaques1.Add(a)
        Else
            objGlobal.LDestaques2.Add(a)
        End If
        Return a

    End Function

    Function DaKeyDestaques() As String
        Return key
    End Function

    Function GetLogoInDb() As Image
        Return ByteToImage(ficheiros.Get(key))
    End Function

    ''' <summary>
    ''' Decodes the stored bytes as a bitmap through an in-memory stream. A Nothing array makes the
    ''' MemoryStream constructor throw, and bytes that are not a readable image make the Bitmap
    ''' constructor throw.
    ''' </summary>
    Private Function ByteToImage(b As Byte()) As Image
        Dim ms As New IO.MemoryStream(b)
        Return New Bitmap(ms)
    End Function

    ''' <summary>
    ''' Data carrier for the login footer: the key, the active highlight of each section and the two
    ''' colours.
    ''' </summary>
    Public Class LoginFooter
        Public Property Key() As String
        Public Property destaque1() As Destaques.Destaque
        Public Property destaque2() As Destaques.Destaque
        Public Property corFundo() As Color
        Public Property corFooter() As Color
    End Class


    ''' <summary>
    ''' Uses an empty user name, and reads the colours straight from the private fields, which is
    ''' allowed inside the same class.
    ''' </summary>
    Shared Function MostraMensagemLogin(anoLetivo As Integer, programa As String, corFundo As Color, corFooter As Color, _
                                        connImagens As String, cnnIdent As String) As LoginFooter

        Dim LF As New LoginFooter

        Dim a As New MenuDestaquesVM(anoLetivo, programa, corFundo, corFooter, connImagens, cnnIdent, "")

        LF.destaque1 = a.DaDestaqueAtivo1()
        LF.destaque2 = a.DaDestaqueAtivo2()
        LF.corFundo = a.CorGeral
        LF.corFooter = a.CorBarra
        LF.Key = a.DaKeyDestaques()

        Return LF
    End Function

End Class
