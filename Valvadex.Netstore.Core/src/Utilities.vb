#Region "Using Statements..."

Imports System
Imports System.Collections.Generic
Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports aspNetEmail
Imports Elmah
Imports Telerik.Web.UI
Imports Microsoft.Security.Application

Imports Valvadex.Netstore.BusinessLogic
Imports Valvadex.Netstore.Common
Imports Valvadex.Netstore.Dal
Imports Valvadex.Netstore.Common.Extensions

Imports System.Linq.Enumerable
Imports System.Linq.Queryable
#End Region

''' <summary>
''' Classe de utilitários para a aplicação store.
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class Utilities

    ''' <summary>
    ''' With a private constructor and a NotInheritable class, every member is reached through the
    ''' class name as a shared call.
    ''' </summary>
    Private Sub New()

    End Sub

#Region "Public Methods..."

#Region "Credit Card"
    ''' <summary>
    ''' Retorna uma string com a assinatura em txt dividida em tr
    ''' Usado para imprimir o campo html para o usuario copiar para 
    ''' escrever o email para a operadora
    ''' </summary>
    Public Shared Function FormataAssinatura(entrada As String) As String
        ' Cuts entrada into cells of SliceQuant characters, and a row holds 8 cells, which is 64
        ' characters. The length must be a multiple of 8, or Substring throws on the last slice.
        ' The output opens no first <tr> and closes no last one, so the caller wraps it; exactly
        ' 64 characters give eight cells followed by "</tr><tr>".
        Const SliceQuant = 8
        Dim I = 0
        Dim J = 0
        Dim Tamanho As Integer = entrada.Length
        Dim Result As String = String.Empty                                                    ' codigo html
        While I < Tamanho
            Result += String.Format(CultureInfo.InvariantCulture, "<td class=""sps"">{0}</td>", entrada.Substring(I, SliceQuant))                                                   ' coloca 8 digitos no codigo
            I = I + SliceQuant
            J += 1
            ' J counts the cells in the current row and resets after the eighth.
            If J = 8 Then
                J = 0
                Result = Result & "</tr><tr>"                                            ' se tiver fim de linha, coloca mais uma tag
            End If
        End While
        Return Result
    End Function
#End Region

#Region "Tags from Email"

    ''' <summary>
    ''' Processa e substitui os valores das tags txtNewsletter
    ''' nos templates de email e newsletters
    ''' </summary>
    ''' <param name="texto"></param>
    ''' <param name="quebrarLinha"></param>
    ''' <param name="tipo"></param>
    ''' <param name="pedidoCodigo"></param>
    ''' <param name="numeroPedido"></param>
    ''' <param name="objetoCorreio"></param>
    ''' <param name="nomeCliente"></param>
    ''' <param name="transportadora"></param>
    ''' <param name="pagtoNome"></param>
    ''' <param name="sexo"></param>
    ''' <param name="totalCompra"></param>
    ''' <param name="parcelas"></param>
    ''' <param name="valorParcela"></param>
    ''' <param name="prazoEntrega"></param>
    ''' <param name="formasPagamentoConfig"></param>
    ''' <param name="configLoja"></param>
    ''' <param name="depositoIdentificado"></param>
    ''' <param name="bancoSelecionado"></param>
    ''' <returns>Retorna a string processada</returns>
    ''' <remarks></remarks>
    Public Shared Function ProcessaTags(ByVal texto As String, _
                                        ByVal quebrarLinha As LineBreak, _
                                        ByVal tipo As TagType, _
                                        ByVal pedidoCodigo As String, _
                                        ByVal numeroPedido As String, _
                                        ByVal objetoCorreio As String, _
                                        ByVal nomeCliente As String, _
                                        ByVal transportadora As String, _
                                        ByVal pagtoNome As String, _
                                        ByVal sexo As String, _
                                        ByVal totalCompra As String, _
                                        ByVal parcelas As String, _
                                        ByVal valorParcela As String, _
                                        ByVal prazoEntrega As String, _
                                        ByVal depositoIdentificado As String, _
                                        ByVal bancoSelecionado As String, _
                                        ByVal formasPagamentoConfig As IList(Of Tb_Formas_Pagto_Config), _
                                        ByVal configLoja As IList(Of Tb_Config_Feature)) As String

        ' formasPagamentoConfig is queried without a Nothing check, unlike configLoja, so it must
        ' be a list, even an empty one. Each lookup takes the first row matching pagtoID and field
        ' name, and later duplicates are ignored.
        Dim pagto_BoletoDiasVencimento As String = (From item In formasPagamentoConfig _
                              Where item.pagtoID = PaymentType.Boleto AndAlso item.formaPagtoFieldName = "BoletoVencimento" _
                              Select item.formaPagtoFieldValue).FirstOrDefault
        ' Only the boleto value is normalised; the deposit values below stay Nothing when their
        ' row is absent.
        If pagto_BoletoDiasVencimento Is Nothing Then pagto_BoletoDiasVencimento = String.Empty

        ' The fifteen deposit lookups all filter on pagtoID 5. The digit in the field name is the
        ' slot, 1 to 5, used by {BANCOn}, {AGENCIAn}, {CONTAn} and the bancoSelecionado switch.
        Dim pagto_DepositoBanco1 As String = (From item In formasPagamentoConfig _
                                              Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoBanco1" _
                                              Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoAgencia1 As String = (From item In formasPagamentoConfig _
                                                Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoAgencia1" _
                                                Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoConta1 As String = (From item In formasPagamentoConfig _
                                              Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoConta1" _
                                              Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoBanco2 As String = (From item In formasPagamentoConfig _
                                              Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoBanco2" _
                                              Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoAgencia2 As String = (From item In formasPagamentoConfig _
                                                Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoAgencia2" _
                                                Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoConta2 As String = (From item In formasPagamentoConfig _
                                              Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoConta2" _
                                              Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoBanco3 As String = (From item In formasPagamentoConfig _
                                              Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoBanco3" _
                                              Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoAgencia3 As String = (From item In formasPagamentoConfig _
                                                Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoAgencia3" _
                                                Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoConta3 As String = (From item In formasPagamentoConfig _
                                              Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoConta3" _
                                              Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoBanco4 As String = (From item In formasPagamentoConfig _
                                              Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoBanco4" _
                                              Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoAgencia4 As String = (From item In formasPagamentoConfig _
                                                Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoAgencia4" _
                                                Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoConta4 As String = (From item In formasPagamentoConfig _
                                              Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoConta4" _
                                              Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoBanco5 As String = (From item In formasPagamentoConfig _
                                              Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoBanco5" _
                                              Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoAgencia5 As String = (From item In formasPagamentoConfig _
                                                Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoAgencia5" _
                                                Select item.formaPagtoFieldValue).FirstOrDefault

        Dim pagto_DepositoConta5 As String = (From item In formasPagamentoConfig _
                                              Where item.pagtoID = PaymentType.Deposito AndAlso item.formaPagtoFieldName = "DepositoConta5" _
                                              Select item.formaPagtoFieldValue).FirstOrDefault

        Dim loja_InternetAddress As String = String.Empty
        Dim loja_RazaoSocial As String = String.Empty
        Dim loja_Fone As String = String.Empty
        Dim loja_Fax As String = String.Empty
        Dim loja_Fone0800 As String = String.Empty
        Dim loja_NomeFantasia As String = String.Empty
        Dim loja_EndLogradouro As String = String.Empty
        Dim loja_EndNumero As String = String.Empty
        Dim loja_EndComplemento As String = String.Empty
        Dim loja_EndBairro As String = String.Empty
        Dim loja_EndCidade As String = String.Empty
        Dim loja_EndEstado As String = String.Empty
        Dim loja_EndCEP As String = String.Empty
        Dim loja_EndPais As String = String.Empty
        Dim loja_Email_Atendimento As String = String.Empty
        Dim loja_Email_Contato As String = String.Empty
        Dim loja_Email_Pedidos As String = String.Empty
        Dim loja_CNPJ As String = String.Empty
        Dim loja_IE As String = String.Empty

        ' With configLoja Nothing, every store tag is replaced with an empty string.
        If configLoja IsNot Nothing Then
            ' A feature ID missing from configLoja makes FirstOrDefault return Nothing, replacing
            ' the String.Empty set above.
            loja_InternetAddress = (From item In configLoja _
                                    Where item.configFeatureID = 34 _
                                    Select item.configFeatureItemValue).FirstOrDefault
            loja_NomeFantasia = (From item In configLoja _
                                 Where item.configFeatureID = 38 _
                                 Select item.configFeatureItemValue).FirstOrDefault
            loja_RazaoSocial = (From item In configLoja _
                                Where item.configFeatureID = 37 _
                                Select item.configFeatureItemValue).FirstOrDefault
            loja_EndLogradouro = (From item In configLoja _
                                   Where item.configFeatureID = 41 _
                                   Select item.configFeatureItemValue).FirstOrDefault
            loja_EndNumero = (From item In configLoja _
                              Where item.configFeatureID = 42 _
                              Select item.configFeatureItemValue).FirstOrDefault
            loja_EndComplemento = (From item In configLoja _
                                Where item.configFeatureID = 43 _
                                Select item.configFeatureItemValue).FirstOrDefault
            loja_EndBairro = (From item In configLoja _
                              Where item.configFeatureID = 44 _
                              Select item.configFeatureItemValue).FirstOrDefault
            loja_EndCidade = (From item In configLoja _
                              Where item.configFeatureID = 45 _
                              Select item.configFeatureItemValue).FirstOrDefault
            loja_EndEstado = (From item In configLoja _
                              Where item.configFeatureID = 46 _
                              Select item.configFeatureItemValue).FirstOrDefault
            loja_EndCEP = (From item In configLoja _
                           Where item.configFeatureID = 47 _
                           Select item.configFeatureItemValue).FirstOrDefault
            loja_EndPais = (From item In configLoja _
                            Where item.configFeatureID = 48 _
                            Select item.configFeatureItemValue).FirstOrDefault
            loja_Fone = (From item In configLoja _
                         Where item.configFeatureID = 49 _
                         Select item.configFeatureItemValue).FirstOrDefault
            loja_Fax = (From item In configLoja _
                        Where item.configFeatureID = 50 _
                        Select item.configFeatureItemValue).FirstOrDefault
            loja_Fone0800 = (From item In configLoja _
                             Where item.configFeatureID = 51 _
                             Select item.configFeatureItemValue).FirstOrDefault
            loja_CNPJ = (From item In configLoja _
                         Where item.configFeatureID = 39 _
                         Select item.configFeatureItemValue).FirstOrDefault
            loja_IE = (From item In configLoja _
                       Where item.configFeatureID = 40 _
                       Select item.configFeatureItemValue).FirstOrDefault
            loja_Email_Contato = (From item In configLoja _
                                  Where item.configFeatureID = 100 _
                                  Select item.configFeatureItemValue).FirstOrDefault
            loja_Email_Atendimento = (From item In configLoja _
                                      Where item.configFeatureID = 100 _
                                      Select item.configFeatureItemValue).FirstOrDefault
            loja_Email_Pedidos = (From item In configLoja _
                                  Where item.configFeatureID = 97 _
                                  Select item.configFeatureItemValue).FirstOrDefault
        End If

        ' Every argument is a String and is matched by position, so a swap compiles silently.
        ' loja_Email_Atendimento lands in lojaEmailFaleConosco ({LOJA_EMAIL_FALECONOSCO}),
        ' loja_Fax in lojaFone2 ({LOJA_FAX}) and loja_Fone0800 in lojaFone3 ({LOJA_0800}).
        Return ProcessaTagsEspeciais(texto, _
                                     quebrarLinha, _
                                     tipo, _
                                     pedidoCodigo, _
                                     numeroPedido, _
                                     objetoCorreio, _
                                     nomeCliente, _
                                     transportadora, _
                                     pagtoNome, _
                                     sexo, _
                                     totalCompra, _
                                     parcelas, _
                                     valorParcela, _
                                     prazoEntrega, _
                                     pagto_BoletoDiasVencimento, _
                                     pagto_DepositoBanco1, _
                                     pagto_DepositoAgencia1, _
                                     pagto_DepositoConta1, _
                                     pagto_DepositoBanco2, _
                                     pagto_DepositoAgencia2, _
                                     pagto_DepositoConta2, _
                                     pagto_DepositoBanco3, _
                                     pagto_DepositoAgencia3, _
                                     pagto_DepositoConta3, _
                                     pagto_DepositoBanco4, _
                                     pagto_DepositoAgencia4, _
                                     pagto_DepositoConta4, _
                                     pagto_DepositoBanco5, _
                                     pagto_DepositoAgencia5, _
                                     pagto_DepositoConta5, _
                                     depositoIdentificado, _
                                     bancoSelecionado, _
                                     loja_InternetAddress, _
                                     loja_NomeFantasia, _
                                     loja_Email_Pedidos, _
                                     loja_Email_Contato, _
                                     loja_Email_Atendimento, _
                                     loja_RazaoSocial, _
                                     loja_EndLogradouro, _
                                     loja_EndNumero, _
                                     loja_EndComplemento, _
                                     loja_EndBairro, _
                                     loja_EndCidade, _
                                     loja_EndEstado, _
                                     loja_EndCEP, _
                                     loja_EndPais, _
                                     loja_Fone, _
                                     loja_Fax, _
                                     loja_Fone0800, _
                                     loja_CNPJ, _
                                     loja_IE)

    End Function

    ''' <summary>
    ''' Processa e substitui os valores das tags nos templates de e-mail
    ''' ex.: {PEDIDO_CODIGO}
    ''' </summary>
    ''' <param name="texto">Texto do template</param>
    ''' <param name="quebrarLinha">Indica se as quebras de linha serão convertidas</param>
    ''' <param name="tipo">Tipo do texto (Html ou texto)</param>
    ''' <param name="pedidoCodigo">Cod interno do pedido no sistema</param>
    ''' <param name="pedidoNumero">Cod externo para o cliente</param>
    ''' <param name="objetoCorreio">Cod do objeto de entrega nos correios</param>
    ''' <param name="clienteNome">Nome do cliente</param>
    ''' <param name="transportadora">Nome da transportadora</param>
    ''' <param name="pagtoNome">Forma de pagamento</param>
    ''' <param name="clienteSexo">Sexo 'M' ou 'F'</param>
    ''' <param name="totalCompra">Total da Compra</param>
    ''' <param name="parcelas">parcelas</param>
    ''' <param name="valorParcela">valor da parcela</param>
    ''' <param name="prazoEntrega">prazo de entrega</param>
    ''' <param name="pagtoBoletoDiasVencimento">dias de vencimento do boleto bancário</param>
    ''' <param name="pagtoDepositoBanco1"></param>
    ''' <param name="pagtoDepositoAgencia1"></param>
    ''' <param name="pagtoDepositoConta1"></param>
    ''' <param name="pagtoDepositoBanco2"></param>
    ''' <param name="pagtoDepositoAgencia2"></param>
    ''' <param name="pagtoDepositoConta2"></param>
    ''' <param name="pagtoDepositoBanco3"></param>
    ''' <param name="pagtoDepositoAgencia3"></param>
    ''' <param name="pagtoDepositoConta3"></param>
    ''' <param name="pagtoDepositoBanco4"></param>
    ''' <param name="pagtoDepositoAgencia4"></param>
    ''' <param name="pagtoDepositoConta4"></param>
    ''' <param name="pagtoDepositoBanco5"></param>
    ''' <param name="pagtoDepositoAgencia5"></param>
    ''' <param name="pagtoDepositoConta5"></param>
    ''' <param name="pagtoDepositoIdentificado"></param>
    ''' <param name="bancoSelecionado"></param>
    ''' <param name="lojaInternetAddress">Url da loja</param>
    ''' <param name="lojaNomeFantasia">Nome fantasia</param>
    ''' <param name="lojaEmailPedidos"></param>
    ''' <param name="lojaEmailContato"></param>
    ''' <param name="lojaEmailFaleConosco"></param>
    ''' <param name="lojaRazaoSocial">Razão social</param>
    ''' <param name="lojaEndRua">Rua</param>
    ''' <param name="lojaEndNumero">Nro</param>
    ''' <param name="lojaEndComplemento">Compl</param>
    ''' <param name="lojaEndBairro">Bairro</param>
    ''' <param name="lojaEndCidade">Cidade</param>
    ''' <param name="lojaEndEstado">Estado</param>
    ''' <param name="lojaEndCEP">Cep</param>
    ''' <param name="lojaEndPais">Pais</param>
    ''' <param name="lojaFone1">Telefone 1</param>
    ''' <param name="lojaFone2">Telefone 2</param>
    ''' <param name="lojaFone3">Telefone 3</param>
    ''' <param name="lojaCNPJ">Cnpj</param>
    ''' <param name="lojaIE">IE</param>
    ''' <returns>String</returns>
    Public Shared Function ProcessaTagsEspeciais(ByVal texto As String, _
                                            ByVal quebrarLinha As LineBreak, _
                                            ByVal tipo As TagType, _
                                            ByVal pedidoCodigo As String, _
                                            ByVal pedidoNumero As String, _
                                            ByVal objetoCorreio As String, _
                                            ByVal clienteNome As String, _
                                            ByVal transportadora As String, _
                                            ByVal pagtoNome As String, _
                                            ByVal clienteSexo As String, _
                                            ByVal totalCompra As String, _
                                            ByVal parcelas As String, _
                                            ByVal valorParcela As String, _
                                            ByVal prazoEntrega As String, _
                                            ByVal pagtoBoletoDiasVencimento As String, _
                                            ByVal pagtoDepositoBanco1 As String, _
                                            ByVal pagtoDepositoAgencia1 As String, _
                                            ByVal pagtoDepositoConta1 As String, _
                                            ByVal pagtoDepositoBanco2 As String, _
                                            ByVal pagtoDepositoAgencia2 As String, _
                                            ByVal pagtoDepositoConta2 As String, _
                                            ByVal pagtoDepositoBanco3 As String, _
                                            ByVal pagtoDepositoAgencia3 As String, _
                                            ByVal pagtoDepositoConta3 As String, _
                                            ByVal pagtoDepositoBanco4 As String, _
                                            ByVal pagtoDepositoAgencia4 As String, _
                                            ByVal pagtoDepositoConta4 As String, _
                                            ByVal pagtoDepositoBanco5 As String, _
                                            ByVal pagtoDepositoAgencia5 As String, _
                                            ByVal pagtoDepositoConta5 As String, _
                                            ByVal pagtoDepositoIdentificado As String, _
                                            ByVal bancoSelecionado As String, _
                                            ByVal lojaInternetAddress As String, _
                                            ByVal lojaNomeFantasia As String, _
                                            ByVal lojaEmailPedidos As String, _
                                            ByVal lojaEmailContato As String, _
                                            ByVal lojaEmailFaleConosco As String, _
                                            ByVal lojaRazaoSocial As String, _
                                            ByVal lojaEndRua As String, _
                                            ByVal lojaEndNumero As String, _
                                            ByVal lojaEndComplemento As String, _
                                            ByVal lojaEndBairro As String, _
                                            ByVal lojaEndCidade As String, _
                                            ByVal lojaEndEstado As String, _
                                            ByVal lojaEndCEP As String, _
                                            ByVal lojaEndPais As String, _
                                            ByVal lojaFone1 As String, _
                                            ByVal lojaFone2 As String, _
                                            ByVal lojaFone3 As String, _
                                            ByVal lojaCNPJ As String, _
                                            ByVal lojaIE As String) As String

        Dim result As String = String.Empty

        ' texto must not be Nothing, since Length is read directly. An empty template returns
        ' String.Empty without touching any tag.
        If texto.Length > 0 Then

            Dim saudacao As String = String.Empty

            ' Replacements run in sequence on the growing result. A value inserted early that
            ' contains tag text, such as a customer name with "{LOJA_CNPJ}", is expanded by the
            ' later calls. Replace compares case-sensitively here, so "{pedido_codigo}" stays
            ' untouched.
            result = Replace(texto, "{PEDIDO_CODIGO}", pedidoCodigo)
            result = Replace(result, "{PEDIDO_NUMERO}", pedidoNumero)
            result = Replace(result, "{OBJETO_CORREIO}", objetoCorreio)
            result = Replace(result, "{CLIENTE_NOME}", clienteNome)
            result = Replace(result, "{TRANSPORTADORA}", transportadora)
            result = Replace(result, "{PAGAMENTO}", pagtoNome)

            ' UCase makes "m" and "f" match too; any other value, including empty, leaves
            ' {SAUDACAO} blank.
            Select Case UCase(clienteSexo)
                Case "M"
                    saudacao = "Prezado Cliente"
                Case "F"
                    saudacao = "Prezada Cliente"
                Case Else
                    saudacao = String.Empty
            End Select

            result = Replace(result, "{SAUDACAO}", saudacao)
            result = Replace(result, "{TOTAL_COMPRA}", totalCompra)
            result = Replace(result, "{PARCELAS}", parcelas)
            result = Replace(result, "{VALOR_PARCELA}", valorParcela)
            result = Replace(result, "{PRAZO_ENTREGA}", prazoEntrega)
            ' The date uses server local time and the current thread culture, so its format
            ' follows the culture of the request thread.
            result = Replace(result, "{DATA}", DateTime.Now.ToString(CultureInfo.CurrentCulture))

            ' Boleto
            result = Replace(result, "{PRAZOBOLETO}", pagtoBoletoDiasVencimento)
            ' The second-copy link is relative and carries pedidoCodigo as given, so the template
            ' must put the store address before {2VIA_BOLETO}.
            result = Replace(result, "{2VIA_BOLETO}", "boleto.aspx?id=" & pedidoCodigo)

            ' - Deposito
            result = Replace(result, "{BANCO1}", pagtoDepositoBanco1)
            result = Replace(result, "{AGENCIA1}", pagtoDepositoAgencia1)
            result = Replace(result, "{CONTA1}", pagtoDepositoConta1)

            result = Replace(result, "{BANCO2}", pagtoDepositoBanco2)
            result = Replace(result, "{AGENCIA2}", pagtoDepositoAgencia2)
            result = Replace(result, "{CONTA2}", pagtoDepositoConta2)

            result = Replace(result, "{BANCO3}", pagtoDepositoBanco3)
            result = Replace(result, "{AGENCIA3}", pagtoDepositoAgencia3)
            result = Replace(result, "{CONTA3}", pagtoDepositoConta3)

            result = Replace(result, "{BANCO4}", pagtoDepositoBanco4)
            result = Replace(result, "{AGENCIA4}", pagtoDepositoAgencia4)
            result = Replace(result, "{CONTA4}", pagtoDepositoConta4)

            result = Replace(result, "{BANCO5}", pagtoDepositoBanco5)
            result = Replace(result, "{AGENCIA5}", pagtoDepositoAgencia5)
            result = Replace(result, "{CONTA5}", pagtoDepositoConta5)

            result = Replace(result, "{DEPOSITO_IDENTIFICADO}", pagtoDepositoIdentificado)

            Dim banco As String = String.Empty
            Dim agencia As String = String.Empty
            Dim conta As String = String.Empty
            ' bancoId starts at 1, so a missing or non-numeric bancoSelecionado picks account slot
            ' 1.
            Dim bancoId As Integer = 1

            If IsNumeric(bancoSelecionado) Then
                bancoId = Convert.ToInt32(bancoSelecionado)
            End If

            ' A number outside 1 to 5 matches no case and leaves {BANCO}, {AGENCIA} and {CONTA}
            ' empty.
            Select Case bancoId

                Case 1
                    banco = pagtoDepositoBanco1
                    agencia = pagtoDepositoAgencia1
                    conta = pagtoDepositoConta1

                Case 2
                    banco = pagtoDepositoBanco2
                    agencia = pagtoDepositoAgencia2
                    conta = pagtoDepositoConta2

                Case 3
                    banco = pagtoDepositoBanco3
                    agencia = pagtoDepositoAgencia3
                    conta = pagtoDepositoConta3

                Case 4
                    banco = pagtoDepositoBanco4
                    agencia = pagtoDepositoAgencia4
                    conta = pagtoDepositoConta4

                Case 5
                    banco = pagtoDepositoBanco5
                    agencia = pagtoDepositoAgencia5
                    conta = pagtoDepositoConta5

            End Select

            ' "{BANCO}" is not contained in "{BANCO1}" because of the closing brace, so these
            ' generic tags and the numbered ones above do not interfere, whatever their order.
            result = Replace(result, "{BANCO}", banco)
            result = Replace(result, "{AGENCIA}", agencia)
            result = Replace(result, "{CONTA}", conta)

            ' Do Site
            result = Replace(result, "{LOJA_URL}", lojaInternetAddress)
            result = Replace(result, "{LOJA_NOME_FANTASIA}", lojaNomeFantasia)
            result = Replace(result, "{LOJA_EMAIL_PEDIDOS}", lojaEmailPedidos)
            result = Replace(result, "{LOJA_EMAIL_CONTATO}", lojaEmailContato)
            result = Replace(result, "{LOJA_EMAIL_FALECONOSCO}", lojaEmailFaleConosco)
            result = Replace(result, "{LOJA_RAZAO_SOCIAL}", lojaRazaoSocial)
            result = Replace(result, "{LOJA_ENDERECO_RUA}", lojaEndRua)
            result = Replace(result, "{LOJA_ENDERECO_NUMERO}", lojaEndNumero)
            result = Replace(result, "{LOJA_ENDERECO_COMPLEMENTO}", lojaEndComplemento)
            result = Replace(result, "{LOJA_ENDERECO_BAIRRO}", lojaEndBairro)
            result = Replace(result, "{LOJA_ENDERECO_CIDADE}", lojaEndCidade)
            result = Replace(result, "{LOJA_ENDERECO_ESTADO}", lojaEndEstado)
            result = Replace(result, "{LOJA_ENDERECO_CEP}", lojaEndCEP)
            result = Replace(result, "{LOJA_PAIS}", lojaEndPais)
            result = Replace(result, "{LOJA_TELEFONE}", lojaFone1)
            result = Replace(result, "{LOJA_FAX}", lojaFone2)
            result = Replace(result, "{LOJA_0800}", lojaFone3)
            result = Replace(result, "{LOJA_CNPJ}", lojaCNPJ)
            result = Replace(result, "{LOJA_IE}", lojaIE)

            ' Only Chr(13) is touched. In Html mode CRLF becomes "<br />" followed by the
            ' remaining LF. In text mode each CR becomes LF, so CRLF turns into two LFs and a bare
            ' LF is left as is.
            If quebrarLinha = LineBreak.Yes Then
                If tipo = TagType.Html Then
                    result = Replace(result, Chr(13), "<br />")
                Else
                    result = Replace(result, Chr(13), Chr(10))
                End If
            End If

        End If

        Return result

    End Function

#End Region

#Region "Komerci"

    ''' <summary>
    ''' Função para gerar o número de controle
    ''' </summary>
    ''' <param name="afiliacao">afiliação para decodificar</param>
    ''' <param name="total">valor total; os 3 últimos caracteres são descartados</param>
    ''' <param name="ipAddress">IP</param>
    ''' <remarks></remarks>
    Public Shared Function KomerciGeraCodigo(ByVal afiliacao As String, ByVal total As String, ByVal ipAddress As String) As String

        ' Gera número de controle baseado no algoritmo aditivo simples.
        Dim K As Integer : Dim result As String
        Dim reg As Integer, Unepoch As Integer, Comp As Integer, Fato As Integer, Modu As Integer
        Dim X As Integer
        Dim Nc34, Tep As String
        Dim TTCompra, IpNc34 As Integer

        ' afiliacao must parse as a whole Int32. total must be longer than three characters with a
        ' numeric remainder, or Left or CInt throws. Dropping the last three characters turns
        ' "12345" into 12.
        K = Integer.Parse(afiliacao, CultureInfo.InvariantCulture)
        reg = CInt(Microsoft.VisualBasic.Left(total, Len(total) - 3))
        ' The code depends on the current second, so two calls for the same order usually differ.
        ' The returned string has to be kept, not recomputed.
        Unepoch = Date.Now.Second
        X = 0

        ' Each second from 0 to 59 maps to a fixed X taken as it stands. The values range from 2
        ' to 63 and some repeat across seconds.
        Select Case Unepoch
            Case 0
                X = 11
            Case 1
                X = 17
            Case 2
                X = 21
            Case 3
                X = 31
            Case 4
                X = 56
            Case 5
                X = 34
            Case 6
                X = 42
            Case 7
                X = 3
            Case 8
                X = 18
            Case 9
                X = 13
            Case 10
                X = 12
            Case 11
                X = 18
            Case 12
                X = 22
            Case 13
                X = 32
            Case 14
                X = 57
            Case 15
                X = 35
            Case 16
                X = 43
            Case 17
                X = 4
            Case 18
                X = 19
            Case 19
                X = 14
            Case 20
                X = 9
            Case 21
                X = 20
            Case 22
                X = 23
            Case 23
                X = 33
            Case 24
                X = 58
            Case 25
                X = 36
            Case 26
                X = 44
            Case 27
                X = 5
            Case 28
                X = 24
            Case 29
                X = 15
            Case 30
                X = 62
            Case 31
                X = 25
            Case 32
                X = 34
            Case 33
                X = 59
            Case 34
                X = 37
            Case 35
                X = 45
            Case 36
                X = 6
            Case 37
                X = 25
            Case 38
                X = 16
            Case 39
                X = 27
            Case 40
                X = 63
            Case 41
                X = 26
            Case 42
                X = 35
            Case 43
                X = 60
            Case 44
                X = 38
            Case 45
                X = 46
            Case 46
                X = 7
            Case 47
                X = 26
            Case 48
                X = 17
            Case 49
                X = 28
            Case 50
                X = 14
            Case 51
                X = 36
            Case 52
                X = 2
            Case 53
                X = 39
            Case 54
                X = 47
            Case 55
                X = 8
            Case 56
                X = 29
            Case 57
                X = 22
            Case 58
                X = 55
            Case 59
                X = 33
        End Select

        Fato = X
        ' Tep pads Fato to two digits so the part after the length digit is always two characters
        ' long.
        Tep = If(Fato < 10, "0", String.Empty)

        ' Only the length of ipAddress is used; Len counts Nothing as 0.
        Nc34 = ipAddress
        Comp = Len(Nc34)
        TTCompra = reg + Fato
        IpNc34 = Fato + Comp
        ' Fato is at most 63, so an afiliacao above 34087042 makes this multiplication overflow
        ' and throw OverflowException.
        Modu = Fato * K
        result = Modu.ToString(CultureInfo.InvariantCulture)

        ' Layout: Modu, TTCompra and IpNc34 run together, then "-", then the digit count of Modu,
        ' then Fato in two digits. Example: afiliacao "1000", total "12345", second 7 (X = 3) and
        ' an 8-character IP give Modu 3000, TTCompra 15, IpNc34 11 and the result "30001511-403".
        Return Modu.ToString(CultureInfo.InvariantCulture) + TTCompra.ToString(CultureInfo.InvariantCulture) + IpNc34.ToString(CultureInfo.InvariantCulture) + "-" + Len(result).ToString(CultureInfo.InvariantCulture) + Tep.ToString(CultureInfo.InvariantCulture) + Fato.ToString(CultureInfo.InvariantCulture)

    End Function

#End Region

#Region "Validate Documents"

    ''' <summary>
    ''' Validação de CPF
    ''' </summary>
    ''' <param name="cpf">CPF</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ValidateCpf(cpf As String) As Boolean
        Dim index As Integer
        Dim sum As Integer
        Dim number As Integer
        Dim controlNumber As Integer

        ' Each listed string passes the check-digit arithmetic below, so it has to be rejected by
        ' value. The length 11 and IsNumeric tests guard the Mid calls that follow.
        If cpf Is Nothing OrElse _
           cpf.Length <> 11 Or _
           cpf = "00000000000" Or _
           cpf = "11111111111" Or _
           cpf = "22222222222" Or _
           cpf = "33333333333" Or _
           cpf = "44444444444" Or _
           cpf = "55555555555" Or _
           cpf = "66666666666" Or _
           cpf = "77777777777" Or _
           cpf = "88888888888" Or _
           cpf = "99999999999" Or _
           cpf = "01234567890" Or _
           Not IsNumeric(cpf) Then
            Return False
        End If

        sum = 0

        ' Step 1 - calculate the first control number
        For index = 1 To 9
            number = Int32.Parse(Mid(cpf, index, 1), CultureInfo.InvariantCulture)
            sum = sum + number * (11 - index)
        Next
        ' Subtracting number * 11 from sum leaves sum Mod 11, so controlNumber is 11 minus the
        ' remainder. Remainders 0 and 1 give 11 and 10, which the next line turns into 0. Example:
        ' "012345678" weighted 10 down to 2 sums to 156, remainder 2, check digit 9.
        number = System.Convert.ToInt32(Decimal.Truncate(sum / 11))
        controlNumber = 11 - (sum - number * 11)
        If (controlNumber = 10) Or (controlNumber = 11) Then controlNumber = 0
        number = Int32.Parse(Mid(cpf, 10, 1), CultureInfo.InvariantCulture)
        If (controlNumber <> number) Then Return False

        ' Step 2 - calculate the second control number
        sum = 0
        ' The second check digit reuses the first one as the tenth weighted digit, with weights 11
        ' down to 2.
        For index = 1 To 10
            number = Int32.Parse(Mid(cpf, index, 1), CultureInfo.InvariantCulture)
            sum = sum + number * (12 - index)
        Next
        number = System.Convert.ToInt32(Decimal.Truncate(sum / 11))
        controlNumber = 11 - (sum - number * 11)
        If (controlNumber = 10) Or (controlNumber = 11) Then controlNumber = 0
        number = Int32.Parse(Mid(cpf, 11, 1), CultureInfo.InvariantCulture)
        If (controlNumber <> number) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Validação de CNPJ
    ''' </summary>
    ''' <param name="cnpj">CNPJ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ValidateCnpj(ByVal cnpj As String) As Boolean
        Dim number As Integer
        Dim controlNumber1 As Integer
        Dim controlNumber2 As Integer
        Dim sum As Integer
        Dim subtraction As Integer

        If cnpj Is Nothing OrElse _
           cnpj = String.Empty Or _
           cnpj = "00000000000000" Or _
           Not IsNumeric(cnpj) OrElse _
           Not (cnpj.Length = 14 Or cnpj.Length = 15 Or cnpj.Length = 16 Or cnpj.Length = 18) Then
            Return False
        End If

        Dim extra As String = String.Empty
        ' Lengths 15, 16 and 18 are accepted, but only the last 14 characters are checked;
        ' anything before them is dropped unchecked.
        cnpj = Microsoft.VisualBasic.Right(cnpj, 14)

        ' Keeps each character whose CInt value lies between 0 and 9, rebuilding the 14 digits
        ' read by the Mid calls below.
        For number = 1 To cnpj.Length
            If (CInt(Microsoft.VisualBasic.Mid(cnpj, number, 1)) >= 0 And CInt(Microsoft.VisualBasic.Mid(cnpj, number, 1)) <= 9) Then
                extra = String.Format(CultureInfo.InvariantCulture, "{0}{1}", extra, Microsoft.VisualBasic.Mid(cnpj, number, 1))
            End If
        Next
        cnpj = extra

        sum = 0
        ' Weights 5,4,3,2,9,8,7,6,5,4,3,2 apply over the first 12 digits. Example: 112223330001
        ' sums to 102, and 102 Mod 11 = 3 gives a first check digit of 8.
        sum = 5 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 1, 1), CultureInfo.InvariantCulture) + _
              4 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 2, 1), CultureInfo.InvariantCulture) + _
              3 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 3, 1), CultureInfo.InvariantCulture) + _
              2 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 4, 1), CultureInfo.InvariantCulture) + _
              9 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 5, 1), CultureInfo.InvariantCulture) + _
              8 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 6, 1), CultureInfo.InvariantCulture) + _
              7 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 7, 1), CultureInfo.InvariantCulture) + _
              6 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 8, 1), CultureInfo.InvariantCulture) + _
              5 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 9, 1), CultureInfo.InvariantCulture) + _
              4 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 10, 1), CultureInfo.InvariantCulture) + _
              3 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 11, 1), CultureInfo.InvariantCulture) + _
              2 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 12, 1), CultureInfo.InvariantCulture)
        subtraction = sum Mod 11
        controlNumber1 = 11 - subtraction
        ' Remainders 0 and 1 give 11 and 10, both above 9, so the digit becomes 0. An all-zero
        ' CNPJ would pass this way, which is why it is rejected up front.
        If controlNumber1 > 9 Then controlNumber1 = 0
        If (controlNumber1 <> Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 13, 1), CultureInfo.InvariantCulture)) Then Return False

        sum = 0
        ' The weights shift to 6 down to 2, and the first check digit is added with weight 2.
        ' Continuing the example: 104 + 2 × 8 = 120, and 120 Mod 11 = 10 gives a second digit of
        ' 1.
        sum = 6 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 1, 1), CultureInfo.InvariantCulture) + _
              5 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 2, 1), CultureInfo.InvariantCulture) + _
              4 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 3, 1), CultureInfo.InvariantCulture) + _
              3 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 4, 1), CultureInfo.InvariantCulture) + _
              2 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 5, 1), CultureInfo.InvariantCulture) + _
              9 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 6, 1), CultureInfo.InvariantCulture) + _
              8 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 7, 1), CultureInfo.InvariantCulture) + _
              7 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 8, 1), CultureInfo.InvariantCulture) + _
              6 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 9, 1), CultureInfo.InvariantCulture) + _
              5 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 10, 1), CultureInfo.InvariantCulture) + _
              4 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 11, 1), CultureInfo.InvariantCulture) + _
              3 * Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 12, 1), CultureInfo.InvariantCulture) + _
              2 * controlNumber1
        subtraction = sum Mod 11
        controlNumber2 = 11 - subtraction
        If controlNumber2 > 9 Then controlNumber2 = 0
        If (controlNumber2 <> Int32.Parse(Microsoft.VisualBasic.Mid(cnpj, 14, 1), CultureInfo.InvariantCulture)) Then Return False

        Return True

    End Function

#End Region

#Region "Validate Credit Card"
    ''' <summary>
    ''' Valida número do cartão de créditos e retorna o 
    ''' status { 0 - válido / 1 - cartão inválido / 2 - tamanho 
    ''' do cartão inválido / 3 - dígitos verificadores inválidos}.
    ''' </summary>
    ''' <param name="cardNumber">N° de cartão de crédito</param>
    ''' <param name="cardType">Tipo de bandeira</param>
    ''' <remarks></remarks>
    ''' <returns> Retorna um status { 0 - válido / 1 - cartão inválido / 2 - tamanho 
    ''' do cartão inválido / 3 - dígitos verificadores inválidos / 4 - Tipo do cartão invalido / 5 - Com erro. }.</returns>
    Public Shared Function ValidateCreditCard(ByVal cardNumber As String, ByVal cardType As String) As Integer
        Dim possibleLengths As String = String.Empty
        Dim cardPrefix As String = String.Empty
        Dim length As Integer
        Dim prefix As String
        Dim lengths As String() = Nothing
        Dim prefixes As String() = Nothing
        Dim matchLength As Boolean
        Dim matchPrefix As Boolean
        Dim digit As String
        Dim weight As Integer
        Dim cardNumberWithoutCheckDigit As String
        Dim checkDigit As String
        Dim secondCheckDigit As String
        Dim validateCard As Integer
        Dim ccType As String = String.Empty
        Dim checkDigit1 As Integer
        Dim checkDigit2 As Integer
        Dim sum1 As Integer
        Dim sum2 As Integer

        cardNumber = cardNumber.ExtractNumbers
        digit = String.Empty
        cardNumberWithoutCheckDigit = String.Empty
        ccType = cardType

        ' Perform different validations depending on card type.
        Select Case cardType
            ' cardType is compared case-sensitively, and any unlisted code, "vi" included, returns
            ' 4 before the number is looked at. Codes are then returned in the order 2 (length), 1
            ' (prefix), 3 (check digit). JC accepts any 15- or 16-digit number starting with 3, so
            ' its prefixes overlap AM, DC and DI.
            Case "VI"
                possibleLengths = "13;16"
                cardPrefix = "4"
            Case "MA"
                possibleLengths = "16"
                cardPrefix = "51;52;53;54;55"
            Case "AM"
                possibleLengths = "15"
                cardPrefix = "34;37"
            Case "DC"
                possibleLengths = "14"
                cardPrefix = "300;301;302;303;304;305;36;38"
            Case "DI"
                possibleLengths = "14"
                cardPrefix = "36"
            Case "DS"
                possibleLengths = "16"
                cardPrefix = "6011"
            Case "EN"
                possibleLengths = "15"
                cardPrefix = "2014;2149"
            Case "JC"
                possibleLengths = "15;16"
                cardPrefix = "3;2131;1800"
            Case "HY"
                possibleLengths = "13"
                cardPrefix = "any"
            Case Else
                possibleLengths = String.Empty
                cardPrefix = String.Empty
        End Select

        ' Extract the valid number of digits in the card.
        If String.IsNullOrEmpty(possibleLengths) Then
            ' Não foi possível validar o número do cartão.
            Return 4
        End If

        ' The names are crossed: lengths receives the prefix list and prefixes the length list.
        ' The loops below use them that way round, so renaming one without the other changes which
        ' list is tested.
        lengths = cardPrefix.Split(CChar(";"))
        prefixes = possibleLengths.Split(CChar(";"))

        ' Validate the lenght of the card number.
        For Each length In prefixes
            ' length is an Integer, so each length text from the split is converted on assignment.
            ' matchLength stays False until one equals the digit count.
            If cardNumber.Length = length Then matchLength = True
        Next

        ' Invalid card number.
        If Not matchLength Then Return 2

        ' Hipercard: the prefix and Luhn checks do not apply.
        If Not ccType.Equals("HY") Then
            ' Validate the prefix of the card number.
            For Each prefix In lengths
                ' InStr = 1 means the number starts with the prefix; any one matching prefix of
                ' the type is enough.
                If InStr(cardNumber, prefix) = 1 Then matchPrefix = True
            Next

            ' Invalid card number.
            If Not matchPrefix Then Return 1

            ' Starts checking the check digit.
            For index As Integer = 1 To cardNumber.Length
                ' Luhn check, reading digits from the right: every second digit is doubled. weight
                ' Mod 10, plus 1 when above 9, equals the digit sum of the doubled value; 7
                ' doubled is 14, giving 4 + 1 = 5. The total must be a multiple of 10.
                digit = Microsoft.VisualBasic.Mid(cardNumber, (cardNumber.Length - index + 1), 1)
                If index Mod 2 = 0 Then
                    weight = CInt(digit) * 2
                    checkDigit1 += (weight Mod 10)
                    If (weight > 9) Then
                        checkDigit1 += 1
                    End If
                Else
                    checkDigit1 += CInt(digit)
                End If
            Next
            ' Numero de cartão com dígito verificador inválido.
            If (checkDigit1 Mod 10) <> 0 Then Return 3

        Else
            ' Hipercard uses two mod 11 check digits at positions 9 and 10. Only the first 8
            ' digits feed them, taken through InverseOrder, and digits 11 to 13 are not checked.
            cardNumberWithoutCheckDigit = Microsoft.VisualBasic.Left(cardNumber, 8).InverseOrder
            checkDigit = Microsoft.VisualBasic.Mid(cardNumber, 9, 1)
            secondCheckDigit = Microsoft.VisualBasic.Mid(cardNumber, 10, 1)

            ' Validate the first check digit.
            sum1 = 0
            For i As Integer = 1 To 8
                digit = Microsoft.VisualBasic.Mid(cardNumberWithoutCheckDigit, i, 1)
                ' Weights run from 2 to 9 over the 8 digits.
                sum1 += (CInt(digit)) * (i + 1)
            Next

            Dim remainder1 As Integer = sum1 Mod 11
            ' Remainders 0 and 1 give check digit 0; otherwise it is 11 minus the remainder.
            ' Example: a sum of 35 leaves 2 and gives 9.
            If remainder1 = 0 Or remainder1 = 1 Then
                checkDigit1 = 0
            Else
                checkDigit1 = 11 - remainder1
            End If

            ' The first check digit is placed in front of the 8 digits, making 9 characters for
            ' the second pass.
            Dim cardNumberTemp As String = (checkDigit1).ToString(CultureInfo.InvariantCulture) + cardNumberWithoutCheckDigit

            ' Validate the second check digit.
            Dim weight2 As Integer = 1
            sum2 = 0
            For i As Integer = 1 To 9
                weight2 += 1
                digit = Microsoft.VisualBasic.Mid(cardNumberTemp, i, 1)
                ' weight2 runs from 2 to 9 and wraps to 2 for the ninth character, so the last
                ' digit of cardNumberTemp is weighted 2.
                If weight2 = 10 Then weight2 = 2
                sum2 += CInt(digit) * weight2
            Next

            Dim remainder2 As Integer = sum2 Mod 11
            If remainder2 = 0 Or remainder2 = 1 Then
                checkDigit2 = 0
            Else
                checkDigit2 = 11 - remainder2
            End If

            If checkDigit1 <> CInt(checkDigit) _
               Or checkDigit2 <> CInt(secondCheckDigit) Then Return 3

        End If

        If validateCard = 0 Then Return 0

        Return 5

    End Function

    ''' <summary>
    ''' Valida a data de validade do cartão de crédito e retorna o resultado
    ''' 
    ''' </summary>
    ''' <param name="month">Mês de validade</param>
    ''' <param name="year">Ano de validade</param>
    ''' <remarks></remarks>
    ''' <returns>Boolean</returns>
    Public Shared Function ValidateCreditCardDate(ByVal month As String, ByVal year As String) As Boolean
        ' The time of day is dropped so the result does not change within a day.
        Dim currentDate As New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 0, 0, 0)
        ' year must be the full year, because a two-digit value parses as a year in the first
        ' century and gives False. month must be 1 to 12, or the DateTime constructor throws
        ' ArgumentOutOfRangeException; non-numeric text throws FormatException. The limit is day 1
        ' of the month after the given one at midnight, so month 7 returns True until the last day
        ' of month 7 of that year.
        Dim limitDate As New DateTime(Integer.Parse(year, CultureInfo.InvariantCulture), Integer.Parse(month, CultureInfo.InvariantCulture), 1, 0, 0, 0)
        Dim result As Boolean = currentDate < limitDate.AddMonths(1)

        Return result
    End Function
#End Region

#Region "Formata parcelamento"

    ''' <summary>
    ''' Retorna o texto formatado com o valor máximo da parcela sem juros
    ''' </summary>
    ''' <param name="itemPrice">Preço</param>
    ''' <param name="parcels">Quantidade de parcelas</param>
    ''' <param name="minimum">Mínimo</param>
    Public Shared Function FormatParcelsWithoutTax(ByVal itemPrice As Decimal, ByVal parcels As Integer, ByVal minimum As Decimal) As String
        Dim result As String = String.Empty

        ' parcels of 1 or less, a price of 0 or below, or fewer than 2 possible instalments all
        ' return String.Empty.
        If parcels > 1 AndAlso itemPrice > 0 Then
            Dim qtd As Integer

            ' A zero minimum is treated as 1. A negative minimum gives a negative qtd and an empty
            ' result.
            If minimum = 0 Then minimum = 1
            ' qtd is how many instalments keep each one at least minimum, capped by parcels.
            ' Example: price 250, minimum 60 and parcels 10 give qtd 4 and an instalment of 62.50
            ' in the current culture's currency format.
            qtd = Convert.ToInt32(Int(itemPrice / minimum))
            If qtd > 1 Then
                If qtd > parcels Then qtd = parcels
                ' The instalment is rounded down to the cent, so the instalments can add up to
                ' slightly less than the price: 100 in 3 gives 33.33, a total of 99.99.
                result = String.Format(CultureInfo.CurrentCulture, "<div><b>ou {0}X de {1:c}</b></div>", qtd, Math.Floor((itemPrice / qtd) * 100) / 100)
            End If
        End If

        Return result
    End Function

#End Region

#Region "Sounds like"
    ''' <summary>
    ''' Shared method for calculating the SoundexCode
    ''' </summary>
    ''' <param name="pstrData">string to be analized</param>
    ''' <returns>code</returns>
    ''' <remarks></remarks>
    Public Shared Function SoundexCode(pstrData As String) As String
        If String.IsNullOrEmpty(pstrData) Then Return String.Empty
        Dim strData As String
        Dim strResult As String        ' used as the return parameters.
        Dim strPreviousCode As String  ' used to hold the code of the previous character.
        Dim strCurrentCode As String   ' used to hold the code of the curent character.
        Dim chrCurrentCharacter As Char

        strPreviousCode = String.Empty

        ' delete all characters except a-z
        strData = AlphaOnly(pstrData).ToUpper
        ' A value with no A to Z letters returns String.Empty, not a padded code.
        If strData.Length = 0 Then Return String.Empty

        ' set the head value.
        strResult = strData.Substring(0, 1)

        ' step through the passed value checking each letter for its corresponding code.
        For Each chrCurrentCharacter In strData.Substring(1)
            ' get the code for the current character.
            strCurrentCode = GetSoundexCodeNumber(chrCurrentCharacter)

            ' do not put a code in if:
            ' (1) it's the same as the last one, or
            ' (2) it's empty (i.e.: a vowel or w, y, etc.)
            If strCurrentCode <> strPreviousCode Then
                strResult = strResult + strCurrentCode
                ' An empty code is stored as the previous code too. A letter without a code
                ' (vowels, H, W, Y) therefore separates two equal codes and both are written:
                ' "Lolol" gives L440. The first letter's own code is never stored, so a second
                ' letter with the same code is still added.
                strPreviousCode = strCurrentCode
            End If
            ' bail out if we've got enough
            If strResult.Length = 4 Then
                ' Four characters make a full code, and shorter results are padded with "0" on
                ' return; "Lee" becomes L000.
                Exit For
            End If
        Next

        Return strResult.PadRight(4, "0"c)
    End Function

    ''' <summary>
    ''' Returns a string containing the Soundex code
    ''' If soundex code is 0 returns an empty string
    ''' </summary>
    ''' <param name="value">letter to code</param>
    ''' <returns>code</returns>
    ''' <remarks></remarks>
    Public Shared Function GetSoundexCodeNumber(value As Char) As String
        ' Given a character between A and Z return an interger indicating the similarity
        ' of the letter's sounds.  Some letters (e.g. A, E, I, O, U) make no contribution
        ' to the soundex code so an empty string is returned.

        Select Case CType(value, String).ToUpper(CultureInfo.InvariantCulture)
            Case "B", "F", "P", "V"
                Return "1"
            Case "C", "G", "J", "K", "Q", "S", "X", "Z"
                Return "2"
            Case "D", "T"
                Return "3"
            Case "L"
                Return "4"
            Case "M", "N"
                Return "5"
            Case "R"
                Return "6"
            Case Else
                Return String.Empty
        End Select
    End Function

#End Region

#Region "Others..."

    ''' <summary>
    ''' Strip all characters that are not: 'A'-'Z' and 'a'-'z'.
    ''' </summary>
    ''' <param name="value">Value to remove all the non alphabetic characters</param>
    ''' <returns>A string</returns>
    ''' <remarks></remarks>
    Public Shared Function AlphaOnly(value As String) As String

        Return FilterInclude(value, "A-Za-z")

    End Function

    ''' <summary>
    ''' Remove from "data" every character that is not in "includePattern".  
    ''' </summary>
    ''' <param name="data">The string filter</param>
    ''' <param name="includePattern">A regular expression pattern that specifies valid characters.</param>
    ''' <returns>The value of separator string</returns>
    ''' <remarks></remarks>
    Public Shared Function FilterInclude(data As String, includePattern As String) As String
        If String.IsNullOrEmpty(data) Then Return String.Empty
        Dim thisChar As Char
        Dim Filter As String
        Dim result As New StringBuilder(data.Length)
        ' includePattern is placed inside [ ] for the Like operator, so it follows Like
        ' character-list syntax rather than regular expressions: ranges as A-Z, and a leading !
        ' negates. An empty pattern returns an empty string, and includePattern must not be
        ' Nothing.
        If includePattern.Length > 0 Then
            ' Build LIKE filter based on "includePattern"
            Filter = String.Format(CultureInfo.InvariantCulture, "[{0}]", includePattern)

            ' Add each char in "data" with a matching filter to the new string.
            For Each thisChar In data
                If thisChar Like Filter Then result.Append(thisChar)
            Next
        End If

        Return result.ToString

    End Function

    ''' <summary>
    ''' Método utilitário para exibir o texto Frete Grátis.
    ''' </summary>
    Public Shared Function FreteGratisCheck(ByVal freteRegiaoDataIni As DateTime, _
                                            ByVal freteRegiaoDataFim As DateTime, _
                                            ByVal freteRegiaoIcone As String, _
                                            ByVal freteRegiaoMinCompra As Decimal, _
                                            ByVal itemPrice As Decimal, _
                                            ByVal lineBreakBefore As String, _
                                            ByVal lineBreakAfter As String) As String

        ' Date.Now includes the time, so an end date at midnight excludes the rest of that day.
        ' All bounds are inclusive. The conditions use And, which evaluates every operand, so
        ' freteRegiaoIcone must not be Nothing even when the dates are out of range.
        Dim dataHoje As DateTime = Date.Now
        Dim result As String = String.Empty

        ' Frete grátis.
        If dataHoje >= freteRegiaoDataIni And _
           dataHoje <= freteRegiaoDataFim And _
           freteRegiaoIcone.Trim.Length > 0 And _
           itemPrice >= freteRegiaoMinCompra Then

            ' The icon name is appended under ~/images/geral/ and resolved from the application
            ' root. The line-break strings are inserted as given.
            result = String.Format(CultureInfo.InvariantCulture, _
                                   "{0}<img src=""{1}"" alt="""" class=""pvFrete"" />{2}", _
                                   lineBreakBefore, _
                                   VirtualPathUtility.ToAbsolute(String.Concat("~/images/geral/", freteRegiaoIcone)), _
                                   lineBreakAfter)
        End If

        Return result

    End Function

    ''' <summary>
    ''' Envia mensagem de email utilizando componente Async e sem necessidade de catchs na chamada
    ''' </summary>
    ''' <param name="smtpServer">Servidor smtp</param>
    ''' <param name="smtpLogin">login smtp</param>
    ''' <param name="smtpPassword">senha smtp</param>
    ''' <param name="fromAddress">From email endereço</param>
    ''' <param name="fromName">From email nome</param>
    ''' <param name="emailTo">To de email</param>
    ''' <param name="subject">Assunto</param>
    ''' <param name="body">Corpo do email</param>
    ''' <param name="bodyFormat">Formato do corpo do email</param>
    ''' <returns>Retorna <c>True</c> ou <c>False</c></returns>
    Public Shared Function SendEmailMessage(ByVal smtpServer As String, _
                                            ByVal smtpLogin As String, _
                                            ByVal smtpPassword As String, _
                                            ByVal fromAddress As String, _
                                            ByVal fromName As String, _
                                            ByVal emailTo As String, _
                                            ByVal subject As String, _
                                            ByVal body As String, _
                                            ByVal bodyFormat As EmailBodyFormat) As Boolean

        ' An empty required field returns False without logging; only smtpServer, smtpLogin and
        ' smtpPassword may be empty.
        If String.IsNullOrEmpty(fromAddress) OrElse _
           String.IsNullOrEmpty(fromName) OrElse _
           String.IsNullOrEmpty(emailTo) OrElse _
           String.IsNullOrEmpty(subject) OrElse _
           String.IsNullOrEmpty(body) Then
            Return False
        End If

        Dim hasSMTP As Boolean = False

        ' An empty smtpServer or the word "pickup" in any case selects the configuration path
        ' below rather than a named server.
        If Not String.IsNullOrEmpty(smtpServer) AndAlso _
           Not smtpServer.Equals("pickup", System.StringComparison.OrdinalIgnoreCase) Then
            hasSMTP = True
        End If

        Dim MSPickupDirectory As String = String.Empty
        Dim result As Boolean
        Dim usePickupDirectory As Boolean = False

        Using message As New EmailMessage()
            Try
                With message

                    ' Servidor de envio de e-mail.
                    If hasSMTP Then
                        ' A server without both login and password is not used. The relay from the
                        ' NetstoreModule-DefaultSmtpRelay app setting replaces it, and a missing
                        ' key throws inside the Try, so the call returns False.
                        If Not String.IsNullOrEmpty(smtpLogin) AndAlso Not String.IsNullOrEmpty(smtpPassword) Then
                            .Server = smtpServer
                            .Username = smtpLogin
                            .Password = smtpPassword
                        Else
                            .Server = ConfigurationManager.AppSettings("NetstoreModule-DefaultSmtpRelay").ToString
                        End If
                    Else
                        ' The pickup directory key must exist too; a missing key throws inside the
                        ' Try and the call returns False.
                        .LoadFromConfig()
                        MSPickupDirectory = ConfigurationManager.AppSettings("aspNetEmail.MSPickupDirectory").ToString
                    End If

                    ' Body and headers are sent as ISO-8859-1, so characters outside Latin-1
                    ' cannot be carried.
                    .CharSet = "ISO-8859-1"
                    .CharSetHeader = "ISO-8859-1"

                    ' From.
                    .FromAddress = fromAddress
                    .FromName = fromName

                    ' To.
                    .To = emailTo

                    ' Assunto.
                    .Subject = subject

                    ' Corpo do e-mail.
                    If bodyFormat = EmailBodyFormat.Html Then
                        .BodyFormat = MailFormat.Html
                    Else
                        .BodyFormat = MailFormat.Text
                    End If
                    .Body = body

                    ' Verifica se o endereço é válido.
                    .ValidateAddress = False

                    ' Envio do e-mail.
                    If Not String.IsNullOrEmpty(MSPickupDirectory) AndAlso Directory.Exists(MSPickupDirectory) Then
                        ' The pickup directory is used only when it is configured and exists.
                        ' Otherwise the message goes through Send with the settings from
                        ' LoadFromConfig.
                        usePickupDirectory = True
                    End If

                    If Not usePickupDirectory Then
                        result = .Send()
                    Else
                        result = .SendToMSPickup()
                    End If

                    ' The throw turns a False from the component into an exception, so the catch
                    ' blocks below log it through ELMAH with the component's last exception as
                    ' inner. The caller still only sees False.
                    If Not result Then
                        Throw New ApplicationException("Erro no envio do e-mail.", .LastException())
                    End If

                End With
            Catch ex As SmtpProtocolException
                result = False
                ErrorSignal.FromCurrentContext.Raise(ex)
            Catch ex As Exception
                result = False
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try

            ' Returning inside Using still disposes the message.
            Return result
        End Using

    End Function

    ''' <summary>
    ''' Envia mensagens de e-mail utilizando componente Async.
    ''' </summary>
    ''' <param name="smtpServer">Servidor SMTP.</param>
    ''' <param name="smtpLogin">Usuário da conta SMTP.</param>
    ''' <param name="smtpPassword">Senha da conta SMTP.</param>
    ''' <param name="fromAddress">E-mail de origem.</param>
    ''' <param name="fromName">Nome de origem.</param>
    ''' <param name="emailTo">Coleção com nome e e-mail destino.</param>
    ''' <param name="subject">Assunto.</param>
    ''' <param name="body">Corpo do e-mail.</param>
    ''' <param name="bodyFormat">Formato do corpo do e-mail.</param>
    ''' <returns>Associação de mensagens enviadas.</returns>
    Public Shared Function SendEmailMessage(ByVal smtpServer As String, _
                                            ByVal smtpLogin As String, _
                                            ByVal smtpPassword As String, _
                                            ByVal fromAddress As String, _
                                            ByVal fromName As String, _
                                            ByVal emailTo As Dictionary(Of String, String), _
                                            ByVal subject As String, _
                                            ByVal body As String, _
                                            ByVal bodyFormat As EmailBodyFormat) As Dictionary(Of String, Boolean)

        Dim sendResults As New Dictionary(Of String, Boolean)
        Dim email As KeyValuePair(Of String, String)

        For Each email In emailTo

            ' The key is the recipient name put into {NOMEAMIGO} and the value is the address.
            ' body must not be Nothing.
            Dim emailBody As String = body.Replace("{NOMEAMIGO}", email.Key)
            ' Results are keyed by address and Add runs after the send. A repeated address is
            ' therefore mailed again, and then Add throws ArgumentException and the collected
            ' results are lost. Each recipient gets a separate, sequential send, and an empty
            ' dictionary returns an empty result.
            sendResults.Add(email.Value, _
                            SendEmailMessage(smtpServer, _
                                             smtpLogin, _
                                             smtpPassword, _
                                             fromAddress, _
                                             fromName, _
                                             email.Value, _
                                             subject, _
                                             emailBody, _
                                             bodyFormat))

        Next

        Return sendResults
    End Function

#Region "Template"

    ''' <summary>
    ''' Efetua a leitura do arquivo de Email.
    ''' </summary>
    ''' <param name="filePath">Caminho completo com o arquivo do E-mail.</param>
    ''' <returns>Conteúdo do arquivo.</returns>
    ''' <remarks></remarks>
    Public Shared Function ReadFileContent(filePath As String) As String
        Dim content As String = String.Empty

        ' An empty or Nothing path returns String.Empty. The file is read with Encoding.Default
        ' unless a byte order mark names another encoding, and a missing file throws.
        If String.IsNullOrEmpty(filePath) Then Return content

        ' Leitura do arquivo.
        Using reader As New StreamReader(filePath, System.Text.Encoding.[Default], True, 4096)
            ' Conteudo do arquivo
            content = reader.ReadToEnd()
            ' The Using block's Dispose would close the reader as well.
            reader.Close()
        End Using

        Return content
    End Function

    ''' <summary>
    ''' Efetua persistência das modificações do template.
    ''' </summary>
    ''' <param name="filePath">Caminho físico do arquivo.</param>
    ''' <param name="fileContent">Conteudo do arquivo.</param>
    ''' <param name="encoding">Código de codificação do arquivo.</param>
    ''' <returns>0 se persistiu com sucesso; 1, 2 ou 3 conforme o erro.</returns>
    Public Shared Function SaveTextFile(filePath As String, fileContent As String, encoding As Encoding) As Integer

        Dim writer As StreamWriter = Nothing

        ' On success the function ends without a Return, so it yields the Integer default 0.
        ' Exceptions other than the three caught ones propagate, such as
        ' DirectoryNotFoundException or a NullReferenceException from a Nothing fileContent.
        Try
            Dim bufferSize = fileContent.Length
            ' StreamWriter rejects a buffer size of 0, so empty content gets a buffer size of 1.
            ' Otherwise the buffer is as large as the content.
            If bufferSize.Equals(0) Then bufferSize = 1

            ' False overwrites an existing file rather than appending to it.
            writer = New StreamWriter(filePath, False, encoding, bufferSize)
            writer.Write(fileContent)
        Catch ex As FileNotFoundException
            Return 1
        Catch ex As UnauthorizedAccessException
            Return 2
        Catch ex As ApplicationException
            Return 3
        Finally
            ' writer stays Nothing when the constructor fails, so the Finally only flushes a
            ' writer that was opened.
            If writer IsNot Nothing Then
                writer.Flush()
                writer.Close()
                writer.Dispose()
            End If
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Exibe uma mensagem e determina a cor.
    ''' </summary>
    ''' <param name="isError">Se existiu erro ao processar a requisição.</param>
    ''' <param name="text">Texto a ser exibido.</param>
    ''' <param name="messageLabel">Label a ser manipulada.</param>
    ''' <remarks></remarks>
    Public Shared Sub DisplayMessage(ByVal isError As Boolean, ByVal text As String, ByVal messageLabel As Label)
        ' IIf evaluates both colours and returns Object, which is converted to Color on
        ' assignment.
        messageLabel.ForeColor = IIf(isError, Drawing.Color.Red, Drawing.Color.Blue)
        messageLabel.Text = text
    End Sub

    ''' <summary>
    ''' Método do controle com requisição de postback.
    ''' </summary>
    ''' <param name="pageName">Página que está requisitando</param>
    ''' <returns>Controle da página que requisitou o postback.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetPostBackControl(pageName As Page) As Control
        Dim postBackControl As Control = Nothing
        Dim controlName As String = String.Empty
        Dim control As Control = Nothing

        For Each item As String In pageName.Request.Form
            ' An ImageButton posts its name with ".x" and ".y" for the click coordinates, not the
            ' bare name, so the suffix is cut before FindControl.
            If item.EndsWith(".x", StringComparison.OrdinalIgnoreCase) OrElse item.EndsWith(".y", StringComparison.OrdinalIgnoreCase) Then
                controlName = item.Substring(0, item.Length - 2)
                control = pageName.FindControl(controlName)
            Else
                control = pageName.FindControl(item)
            End If

            ' Only the clicked submit button appears among the form keys, so the first Button or
            ' ImageButton found is the trigger.
            If TypeOf control Is Button Or TypeOf control Is ImageButton Then
                postBackControl = control
                Exit For
            End If
        Next

        ' Controls that post back through script, such as a LinkButton, name themselves in
        ' __EVENTTARGET. The result is Nothing when neither source identifies a control.
        If postBackControl Is Nothing Then
            Dim triggeringControlString As String = pageName.Request.Params.Item("__EVENTTARGET")
            If Not String.IsNullOrEmpty(triggeringControlString) Then
                postBackControl = pageName.FindControl(triggeringControlString)
            End If
        End If

        Return postBackControl
    End Function

    ''' <summary>
    ''' Converte de Hexadecimal para objeto Color.
    ''' </summary>
    ''' <param name="hexaValue">Valor Hexadecimal.</param>
    ''' <returns>Um objeto do tipo <c>System.Drawing.Color</c></returns>
    Public Shared Function HexToColor(hexaValue As String) As System.Drawing.Color
        Dim color As Drawing.Color
        ' Every "#" is removed, not only a leading one, and hexaValue must not be Nothing.
        hexaValue = hexaValue.Replace("#", "")

        ' Only the six-digit form is accepted, so the three-digit shorthand "FFF" throws.
        If hexaValue.Length <> 6 Then _
            Throw New ArgumentException("O valor hexa da cor deve ter 6 caracteres.", "hexaValue")

        Dim rStr As String = hexaValue.Substring(0, 2)
        Dim gStr As String = hexaValue.Substring(2, 2)
        Dim bStr As String = hexaValue.Substring(4, 2)

        ' Each pair is read as base 16 and alpha stays at 255; "#FF8000" gives 255, 128, 0.
        ' Non-hex characters make Convert.ToInt32 throw FormatException.
        color = System.Drawing.Color.FromArgb(System.Convert.ToInt32(rStr, 16), _
                                              System.Convert.ToInt32(gStr, 16), _
                                              System.Convert.ToInt32(bStr, 16))

        Return color
    End Function

    ''' <summary>
    ''' Converte de Hexadecimal para objeto Color.
    ''' </summary>
    ''' <param name="hexaValue">Valor Hexadecimal.</param>
    ''' <param name="emptyColor">Cor nula.</param>
    ''' <returns>Um objeto do tipo <c>System.Drawing.Color</c></returns>
    Public Shared Function HexToColor(hexaValue As String, ByVal emptyColor As String) As System.Drawing.Color
        Dim color As Drawing.Color
        hexaValue = hexaValue.Replace("#", "")
        emptyColor = emptyColor.Replace("#", "")

        ' An unusable fallback becomes white, so a bad hexaValue with a bad emptyColor yields 255,
        ' 255, 255. A six-character value with non-hex characters still throws.
        If String.IsNullOrEmpty(emptyColor) OrElse emptyColor.Length <> 6 Then
            emptyColor = "FFFFFF"
        End If

        If hexaValue.Length <> 6 Then _
            hexaValue = emptyColor

        Dim rStr As String = hexaValue.Substring(0, 2)
        Dim gStr As String = hexaValue.Substring(2, 2)
        Dim bStr As String = hexaValue.Substring(4, 2)

        color = System.Drawing.Color.FromArgb(System.Convert.ToInt32(rStr, 16), _
                                              System.Convert.ToInt32(gStr, 16), _
                                              System.Convert.ToInt32(bStr, 16))

        Return color
    End Function

    ''' <summary>
    ''' Efetua o setup de um Hyperlink.
    ''' </summary>
    ''' <param name="linkControl">Hyperlink que será editado</param>
    ''' <param name="goToTargetPage">Página alvo.</param>
    ''' <param name="toolTip">Descrição do link</param>
    ''' <param name="addRelNoFollow">Variável boolean que adiciona ou não o relnofollow no link</param>
    Public Shared Sub SetupHyperlink(ByVal linkControl As HyperLink, ByVal goToTargetPage As String, ByVal toolTip As String, ByVal addRelNoFollow As Boolean)
        If linkControl IsNot Nothing Then

            If addRelNoFollow Then linkControl.Attributes.Add("rel", "nofollow")

            If linkControl.NavigateUrl.StartsWith("~/", StringComparison.OrdinalIgnoreCase) Then
                ' Replace swaps every "~/" in the URL, not only the leading one.
                linkControl.NavigateUrl = linkControl.NavigateUrl.Replace("~/", goToTargetPage)
            End If

            If linkControl.ImageUrl.StartsWith("~/", StringComparison.OrdinalIgnoreCase) Then
                linkControl.ImageUrl = VirtualPathUtility.ToAbsolute(linkControl.ImageUrl)
            End If

            If Not String.IsNullOrEmpty(toolTip) Then
                ' The ToolTip drops tags and double quotes; Text gets the encoded toolTip, which
                ' becomes the image's alternate text when ImageUrl is set.
                linkControl.ToolTip = (toolTip.RemoveHtmlTags).Replace("""", "")
                linkControl.Text = AntiXss.HtmlEncode(toolTip)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Efetua o setup de um LinkButton.
    ''' </summary>
    ''' <param name="linkControl">LinkButton que será editado</param>
    ''' <param name="goToTargetPage">Página alvo.</param>
    ''' <param name="toolTip">Descrição do link</param>
    ''' <param name="addRelNoFollow">Variável boolean que adiciona ou não o relnofollow no link</param>
    Public Shared Sub SetupLinkButton(ByVal linkControl As LinkButton, ByVal goToTargetPage As String, ByVal toolTip As String, ByVal addRelNoFollow As Boolean)
        If linkControl IsNot Nothing Then

            If addRelNoFollow Then linkControl.Attributes.Add("rel", "nofollow")

            If linkControl.PostBackUrl.StartsWith("~/", StringComparison.OrdinalIgnoreCase) Then
                linkControl.PostBackUrl = linkControl.PostBackUrl.Replace("~/", goToTargetPage)
            End If

            If Not String.IsNullOrEmpty(toolTip) Then
                linkControl.ToolTip = toolTip.RemoveHtmlTags.Replace("""", "")
                linkControl.Text = AntiXss.HtmlEncode(toolTip)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Efetua o 'setup' da categoria em um Hyperlink.
    ''' </summary>
    ''' <param name="linkControl">Hyperlink que será editado</param>
    ''' <param name="hasUrlRewrite">Indica se a loja possui Url Rewrite.</param>
    ''' <param name="storeDomain">Domínio que contém o sufixo e o nome do domínio.</param>
    ''' <param name="categoryId">Identificador da categoria</param>
    ''' <param name="categoryName">Nome da categoria</param>
    ''' <param name="goToTargetPage">Página alvo.</param>
    ''' <param name="targetWindow">textoVariável indicando o target da ancora, se vazio é do mesmo frame onde foi clicado</param>
    Public Shared Sub SetupHyperlinkCategory(ByVal linkControl As HyperLink, ByVal hasUrlRewrite As Boolean, ByVal storeDomain As String, ByVal categoryId As Integer?, ByVal categoryName As String, ByVal goToTargetPage As String, ByVal targetWindow As String)

        ' linkControl is used without a Nothing check. Nothing is set unless the id, name and
        ' goToTargetPage are all present.
        If categoryId.HasValue AndAlso Not String.IsNullOrEmpty(categoryName) AndAlso Not String.IsNullOrEmpty(goToTargetPage) Then
            With linkControl
                .Target = targetWindow
                .Text = AntiXss.HtmlEncode(categoryName)
                .ToolTip = CoreExtensions.RemoveHtmlTags(categoryName).Replace("""", "")

                If hasUrlRewrite Then
                    If goToTargetPage.Contains("{0}") Then
                        goToTargetPage = goToTargetPage.Replace("{0}", categoryId.ToString)
                    End If

                    If goToTargetPage.Contains("{1}") Then
                        goToTargetPage = goToTargetPage.Replace("{1}", categoryName.ConvertToSearchEngineFriendly)
                    End If

                    ' Example: "~/c/{0}/{1}" with id 12 becomes "~/c/12/" plus the friendly name,
                    ' and then its "~/" becomes storeDomain. A path with neither "~/" nor "http"
                    ' at the start gets "~/" in front and stays relative to the application.
                    If goToTargetPage.StartsWith("~/", StringComparison.OrdinalIgnoreCase) Then
                        goToTargetPage = goToTargetPage.Replace("~/", storeDomain)
                    Else
                        If Not goToTargetPage.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
                            goToTargetPage = String.Concat("~/", goToTargetPage.Replace("~/", storeDomain))
                        End If
                    End If

                    .NavigateUrl = goToTargetPage
                Else
                    ' Without rewriting, the link always points to category.aspx under storeDomain
                    ' and ignores goToTargetPage, so storeDomain must end with "/" for the parts
                    ' to join.
                    .NavigateUrl = String.Format(CultureInfo.InvariantCulture, "{0}category.aspx?id={1}&c={2}", storeDomain, categoryId, AntiXss.UrlEncode(categoryName.ConvertToSearchEngineFriendly))
                End If
            End With

        End If
    End Sub

    ''' <summary>
    ''' Efetua o 'setup' da categoria em um Hyperlink.
    ''' </summary>
    ''' <param name="linkControl">Hyperlink que será editado</param>
    ''' <param name="hasUrlRewrite">Indica se a loja possui Url Rewrite.</param>
    ''' <param name="storeDomain">Domínio que contém o sufixo e o nome do domínio.</param>
    ''' <param name="categoryId">Identificador da categoria</param>
    ''' <param name="categoryName">Nome da categoria</param>
    ''' <param name="goToTargetPage">Página alvo.</param>
    Public Shared Sub SetupHyperlinkCategory(ByVal linkControl As HyperLink, ByVal hasUrlRewrite As Boolean, ByVal storeDomain As String, ByVal categoryId As Integer?, ByVal categoryName As String, ByVal goToTargetPage As String)

        ' This overload does not check goToTargetPage, so with hasUrlRewrite it must not be
        ' Nothing. It also leaves Target unchanged.
        If categoryId.HasValue AndAlso Not String.IsNullOrEmpty(categoryName) Then
            With linkControl
                .Text = AntiXss.HtmlEncode(categoryName)
                .ToolTip = CoreExtensions.RemoveHtmlTags(categoryName).Replace("""", "")

                If hasUrlRewrite Then
                    If goToTargetPage.Contains("{0}") Then
                        goToTargetPage = goToTargetPage.Replace("{0}", categoryId.ToString)
                    End If

                    If goToTargetPage.Contains("{1}") Then
                        goToTargetPage = goToTargetPage.Replace("{1}", categoryName.ConvertToSearchEngineFriendly)
                    End If

                    If goToTargetPage.StartsWith("~/", StringComparison.OrdinalIgnoreCase) Then
                        goToTargetPage = goToTargetPage.Replace("~/", storeDomain)
                    Else
                        If Not goToTargetPage.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
                            goToTargetPage = String.Concat("~/", goToTargetPage.Replace("~/", storeDomain))
                        End If
                    End If

                    .NavigateUrl = goToTargetPage
                Else
                    .NavigateUrl = String.Format(CultureInfo.InvariantCulture, "{0}category.aspx?id={1}&c={2}", storeDomain, categoryId, AntiXss.UrlEncode(categoryName.ConvertToSearchEngineFriendly))
                End If
            End With

        End If
    End Sub

    ''' <summary>
    ''' Efetua o 'setup' do botão adaptando uma página de Login da loja.
    ''' </summary>
    ''' <param name="buttonControl">Botão que será editado</param>
    ''' <param name="goToTargetPage">Página alvo.</param>
    ''' <param name="toolTip">Descrição do link</param>
    Public Shared Sub SetupPostBackUrl(ByVal buttonControl As Button, ByVal goToTargetPage As String, ByVal toolTip As String)
        If buttonControl IsNot Nothing Then

            If buttonControl.PostBackUrl.StartsWith("~/", StringComparison.OrdinalIgnoreCase) Then
                buttonControl.PostBackUrl = buttonControl.PostBackUrl.Replace("~/", goToTargetPage)
            End If

            If String.IsNullOrEmpty(toolTip) = False Then
                buttonControl.ToolTip = (toolTip.RemoveHtmlTags).Replace("""", "")
                buttonControl.Text = AntiXss.HtmlEncode(toolTip)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Permite ocultar ou mostrar elementos da pagina de forma dinmica
    ''' </summary>
    ''' <param name="pagina">pagina onde se deseja que ajuste seja feito</param>
    ''' <param name="elementId">Id do elemento</param>
    ''' <param name="display">true para mostrar false para esconder</param>
    Public Shared Sub DisplayElement(ByVal pagina As System.Web.UI.Page, ByVal elementId As String, ByVal display As Boolean)
        Dim clsCS As ClientScriptManager = pagina.ClientScript
        ' The script calls a client function DisplayElement that the page must supply. The key
        ' combines the page type and elementId, so RegisterStartupScript ignores a second call for
        ' the same element in one request.
        clsCS.RegisterStartupScript(pagina.GetType, elementId & "_key", String.Format(CultureInfo.InvariantCulture, "DisplayElement('{0}', '{1}');", elementId, IIf(display, "block", "none")), True)
    End Sub

#Region "Geração de string criptografada para inserir no web.config"

    ''' <summary>
    ''' Gera um valor aleatório usando o provider de segurança randomico.
    ''' </summary>
    ''' <param name="bytelength">Comprimento da string a ser criada.</param>
    ''' <returns>Um valor de string aleatória</returns>
    Private Shared Function GetRandomKey(ByVal bytelength As Integer) As String

        ' Cria um array de byte para armazenar o valor aleatório
        Dim bytes As Byte() = New Byte(bytelength) {}
        ' New Byte(bytelength) allocates bytelength + 1 bytes, because VB takes the upper bound,
        ' so the hex string has 2 × (bytelength + 1) characters.
        Dim i As Integer

        ' Cria um gerador randômico através de um provider de segurança
        Dim rand As New RNGCryptoServiceProvider()

        ' Armazena o valor aleatório criptográfico no sistema 
        rand.GetBytes(bytes)

        ' Converte os bytes randomicos criptográfico em uma string
        Dim builder As New StringBuilder(bytelength * 2)
        i = 0
        While i < bytes.Length
            builder.Append([String].Format(CultureInfo.InvariantCulture, "{0:X2}", bytes(i)))
            ' Only the increment of i has an effect; the Math.Max result is discarded.
            Math.Max(System.Threading.Interlocked.Increment(i), i - 1)
        End While
        Return builder.ToString()

    End Function

    ''' <summary>
    ''' Gera as chaves de criptografia no formato a ser usado para o arquivo web.config
    ''' </summary>
    ''' <value>O elemento machineKey.</value>
    ''' <returns>Retorna o elemento machineKey</returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property ASPNET20machinekey() As String
        Get

            ' Produz o xml com os valores de machinekey no formato do web.config
            Dim builder As New StringBuilder()
            ' GetRandomKey(64) returns 130 hex characters and GetRandomKey(32) returns 66. The
            ' Substring calls below keep 64 and 32, which is a 256-bit validation key and a
            ' 128-bit decryption key. Every read of this property produces new keys, so the value
            ' has to be copied into web.config once.
            Dim validationKey As String = Utilities.GetRandomKey(64)
            Dim decryptionKey As String = Utilities.GetRandomKey(32)

            builder.Append("<machineKey ")
            builder.Append("validationKey=""" & validationKey.Substring(0, 64) & """ ")
            builder.Append("decryptionKey=""" & decryptionKey.Substring(0, 32) & """ ")
            builder.Append("validation=""SHA1"" decryption=""AES""")
            builder.Append("/>")

            Return builder.ToString()

        End Get
    End Property

#End Region

#End Region

#End Region

End Class
