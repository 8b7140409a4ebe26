' Static shortcuts for three kinds of dialog: W shows a modal message box, L shows a popup legend
' and YN shows a modal yes/no box. Within each group, the overloads only fill in defaults (the
' title "AVISO" and the 320 by 205 size) and then pass everything to one full overload that
' builds, configures and shows the dialog. Optional callbacks are attached to the dialog's close
' or button events. MyWarnings supplies fixed texts that are read through GetDescription. A second
' set of YN overloads takes one-argument actions and keeps them in shared fields until a button is
' clicked.
Imports GalmelioMais.Core.Extensions

Friend Class MyMsg

#Region "CONST"
    ''' <summary>
    ''' Default dialog size in pixels, used by every overload that takes no width and height.
    ''' </summary>
    Const W_WIDTH As Integer = 320

    Const W_HEIGHT As Integer = 205

#End Region

    ''' <summary>
    ''' Each member's Description attribute holds the text shown, and GetDescription reads it, so
    ''' changing a wording means editing the attribute.
    ''' </summary>
    Friend Enum MyWarnings
        <ComponentModel.Description("Não selecionou a turma.")>
        NaoSelecionouATurma

        <ComponentModel.Description("Não selecionou o(a) aluno(a).")>
        NaoSelecionouOAluno

        <ComponentModel.Description("Não existem registos para imprimir.")>
        NaoExistemRegistosParaImprimir

        <ComponentModel.Description("Dados gravados com sucesso.")>
        DadosGravadosComSucesso

        ''' <summary>
        ''' The only text with a placeholder. Fill it through W(body, args): args "12" gives "Foram
        ''' importados 12 registo(s) com sucesso.", while the overloads without args show {0}
        ''' literally.
        ''' </summary>
        <ComponentModel.Description("Foram importados {0} registo(s) com sucesso.")>
        ForamImportadosXRegistosComSucesso

        <ComponentModel.Description("Ainda não existe informação sobre o estágio deste(a) aluno(a).")>
        FaltaDeInformacaoSobreEstagioDoAluno

        <ComponentModel.Description("Aplicar alterações em todas as turmas do mesmo nível?")>
        AplicarAlteracoesTurmasMesmoNivel

        <ComponentModel.Description("Não selecionou o(a) docente.")>
        NaoSelecionouODocente

        <ComponentModel.Description("Não selecionou a empresa.")>
        NaoSelecionouAEmpresa

        <ComponentModel.Description("Não selecionou a disciplina.")>
        NaoSelecionouADisciplina

    End Enum

#Region "MyOwnMessageBox"
    Friend Shared Sub W(body As String, subject As String)
        W(body, subject, Nothing, W_WIDTH, W_HEIGHT)
    End Sub
    Friend Shared Sub W(body As String, closed As System.Action)
        W(body, "AVISO", closed, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub W(body As String)
        W(body, "AVISO", Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub W(body As String, width As Integer, height As Integer)
        W(body, "AVISO", Nothing, width, height)
    End Sub

    Friend Shared Sub W(body As MyWarnings)
        W(body.GetDescription(), "AVISO", Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    ''' <summary>
    ''' String.Format fills {0}, {1} and so on from args in order; a text with more placeholders
    ''' than args makes String.Format throw.
    ''' </summary>
    Friend Shared Sub W(body As MyWarnings, ParamArray args As String())
        W(String.Format(body.GetDescription(), args), "AVISO", Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    ''' <summary>
    ''' Joins the lines with the separator, a line break by default, so a list of problems appears
    ''' in one box; an empty list shows an empty message.
    ''' </summary>
    Friend Shared Sub W(body As IEnumerable(Of String), Optional separator As String = ControlChars.NewLine)
        W(String.Join(separator, body), "AVISO", Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub W(body As String, subject As String, closed As System.Action)
        W(body, subject, closed, W_WIDTH, W_HEIGHT)
    End Sub

    ''' <summary>
    ''' Every W overload ends here. The callback is wired to FormClosed only when given, and the
    ''' parameterless lambda drops the event arguments. ShowDialog then shows the box modally.
    ''' </summary>
    Friend Shared Sub W(body As String, subject As String, closed As System.Action, width As Integer, height As Integer)
        Dim myBox As New MyOwnMessageBox()
        myBox.SetMessage(body)
        myBox.SetTitle(subject)
        myBox.Height = height
        myBox.Width = width

        If closed IsNot Nothing Then AddHandler myBox.FormClosed, Sub() closed.Invoke()

        myBox.ShowDialog()
    End Sub
#End Region

#Region "MyLegenda"
    ''' <summary>
    ''' L overloads without a lifetime pass Time.None, so the legend stays until its label is
    ''' clicked.
    ''' </summary>
    Friend Shared Sub L(body As String)
        L(body, Nothing, JLegenda.Time.None)
    End Sub

    Friend Shared Sub L(body As String, lifeTime As JLegenda.Time)
        L(body, Nothing, lifeTime)
    End Sub

    Friend Shared Sub L(body As IEnumerable(Of String), Optional separator As String = ControlChars.NewLine)
        L(String.Join(separator, body), Nothing, JLegenda.Time.None)
    End Sub

    Friend Shared Sub L(body As IEnumerable(Of String), closed As System.Action, Optional separator As String = ControlChars.NewLine)
        L(String.Join(separator, body), closed, JLegenda.Time.None)
    End Sub

    ''' <summary>
    ''' The closed callback is attached before SetMessage and ShowPopup, so closing by timer or by
    ''' click both reach it. A lifetime other than None makes SetMessage start the legend's timer.
    ''' </summary>
    Friend Shared Sub L(body As String, closed As System.Action, lifeTime As JLegenda.Time)
        Using leg = New JLegenda()
            If closed IsNot Nothing Then AddHandler leg.FormClosed, Sub() closed.Invoke()

            leg.SetMessage(body, lifeTime)
            leg.ShowPopup()
        End Using
    End Sub
#End Region

#Region "MyYesOrNoMessageBox"
    ''' <summary>
    ''' These overloads set showCloseButton to False when it is not given, and leave no as Nothing
    ''' when it is omitted.
    ''' </summary>
    Friend Shared Sub YN(body As String, showCloseButton As Boolean, yes As System.Action, no As System.Action)
        YN(body, "AVISO", showCloseButton, yes, no, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, subject As String, showCloseButton As Boolean, yes As System.Action)
        YN(body, subject, showCloseButton, yes, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, showCloseButton As Boolean, yes As System.Action)
        YN(body, "AVISO", showCloseButton, yes, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, subject As String, yes As System.Action)
        YN(body, subject, False, yes, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, subject As String, yes As System.Action, no As System.Action)
        YN(body, subject, False, yes, no, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, subject As String, yes As System.Action, no As System.Action, width As Integer, height As Integer)
        YN(body, subject, False, yes, no, width, height)
    End Sub

    Friend Shared Sub YN(body As String, yes As System.Action, no As System.Action)
        YN(body, "AVISO", False, yes, no, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, yes As System.Action)
        YN(body, "AVISO", False, yes, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, yes As System.Action, width As Integer, height As Integer)
        YN(body, "AVISO", False, yes, Nothing, width, height)
    End Sub

    Friend Shared Sub YN(body As MyWarnings, yes As System.Action)
        YN(body.GetDescription(), "AVISO", False, yes, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, subject As String, showCloseButton As Boolean, yes As System.Action, no As System.Action)
        YN(body, subject, showCloseButton, yes, no, W_WIDTH, W_HEIGHT)
    End Sub

    ''' <summary>
    ''' Every plain-Action YN overload ends here. Each button event is bound to the given delegate's
    ''' Invoke, and a Nothing callback leaves its button without a handler.
    ''' </summary>
    Friend Shared Sub YN(body As String, subject As String, showCloseButton As Boolean, yes As System.Action, no As System.Action, width As Integer, height As Integer)
        Dim box As New MyYesOrNoMessageBox

        With box
            ._ConteudoMensagem = body
            ._TituloMensagem = subject
            .Width = width
            .Height = height
            If yes IsNot Nothing Then AddHandler .BotaoSimClicked, AddressOf yes.Invoke
            If no IsNot Nothing Then AddHandler .BotaoNaoClicked, AddressOf no.Invoke
        End With

        box.ShowDialog()
    End Sub

#Region "YN ACTION PARAMETERS"
    ''' <summary>
    ''' Shared fields holding the callbacks and arguments stored by the latest call of the full
    ''' parameterised YN; the invoke helpers read them when a button is clicked.
    ''' </summary>
    Private Shared _yes, _no As Action(Of Object)
    Private Shared _yes_param, _no_param As Object

    ''' <summary>
    ''' These overloads take Action(Of Object) plus the argument to pass to it, and fill defaults
    ''' the same way as the plain YN overloads.
    ''' </summary>
    Friend Shared Sub YN(body As String, showCloseButton As Boolean, yes As Action(Of Object), yes_param As Object, no As Action(Of Object), no_param As Object)
        YN(body, "AVISO", showCloseButton, yes, yes_param, no, no_param, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, subject As String, showCloseButton As Boolean, yes As Action(Of Object), yes_param As Object)
        YN(body, subject, showCloseButton, yes, yes_param, Nothing, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, showCloseButton As Boolean, yes As Action(Of Object), yes_param As Object)
        YN(body, "AVISO", showCloseButton, yes, yes_param, Nothing, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, subject As String, yes As Action(Of Object), yes_param As Object)
        YN(body, subject, False, yes, yes_param, Nothing, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, yes As Action(Of Object), yes_param As Object, no As Action(Of Object), no_param As Object)
        YN(body, "AVISO", False, yes, yes_param, no, no_param, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, yes As Action(Of Object), yes_param As Object, no As Action(Of Object))
        YN(body, "AVISO", False, yes, yes_param, no, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, yes As Action(Of Object), yes_param As Object)
        YN(body, "AVISO", False, yes, yes_param, Nothing, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(body As String, yes As Action(Of Object), yes_param As Object, width As Integer, height As Integer)
        YN(body, "AVISO", False, yes, yes_param, Nothing, Nothing, width, height)
    End Sub

    ''' <summary>
    ''' Stores the callbacks and arguments before building the box, because the button handlers are
    ''' parameterless and can reach them only through the shared fields. InvokeNoMethod is hooked
    ''' only when a no action is given.
    ''' </summary>
    Friend Shared Sub YN(body As String, subject As String, showCloseButton As Boolean, yes As Action(Of Object), yes_param As Object, no As Action(Of Object), no_param As Object, width As Integer, height As Integer)
        _yes = yes
        _no = no
        _yes_param = yes_param
        _no_param = no_param

        Dim box As New MyYesOrNoMessageBox

        With box
            ._ConteudoMensagem = body
            ._TituloMensagem = subject
            .Width = width
            .Height = height
            If yes IsNot Nothing Then AddHandler .BotaoSimClicked, AddressOf InvokeYesMethod
            If no IsNot Nothing Then AddHandler .BotaoNaoClicked, AddressOf InvokeNoMethod
        End With

        box.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs the stored yes action with its stored argument, as set by the last full parameterised
    ''' YN call.
    ''' </summary>
    Private Shared Sub InvokeYesMethod()
        _yes.Invoke(_yes_param)
    End Sub

    ''' <summary>
    ''' Counterpart for the no button, hooked only when a no action was given.
    ''' </summary>
    Private Shared Sub InvokeNoMethod()
        _no.Invoke(_no_param)
    End Sub
#End Region

#End Region

End Class
