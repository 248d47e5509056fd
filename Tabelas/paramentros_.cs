/*
 * Holds one paramentros_ row for a Cod_empresa. It carries Ip_docfix and CNPJ text, a Tipo,
 * server, port and e-mail account fields, subject and message texts for authorization and
 * cancellation e-mails, and certificate and CSC values. Every property is a plain string or int
 * pass-through with no parsing, so values such as Porta, the SSL and TLS switches and
 * Validade_certificado stay text and must be converted by whoever reads them.
 */
namespace Tabelas
{
    public class paramentros_
    {
        int cod_empresa;

        public int Cod_empresa
        {
            get { return cod_empresa; }
            set { cod_empresa = value; }
        }
        /// <summary>
        /// Stored as plain text; no address format is checked.
        /// </summary>
        string ip_docfix;

        public string Ip_docfix
        {
            get { return ip_docfix; }
            set { ip_docfix = value; }
        }
        string cnpj;

        public string Cnpj
        {
            get { return cnpj; }
            set { cnpj = value; }
        }
        string tipo;
        public string Tipo
        {
            get { return tipo; }
            set { tipo = value; }
        }

        string servidor;

        public string Servidor
        {
            get { return servidor; }
            set { servidor = value; }
        }
        /// <summary>
        /// Porta is a string, so a caller needing a number must parse it. int.Parse("1234") gives
        /// 1234, while a blank or non-numeric value throws FormatException.
        /// </summary>
        string porta;

        public string Porta
        {
            get { return porta; }
            set { porta = value; }
        }
        string usuario_email;

        public string Usuario_email
        {
            get { return usuario_email; }
            set { usuario_email = value; }
        }
        string senha_email;

        public string Senha_email
        {
            get { return senha_email; }
            set { senha_email = value; }
        }
        string remetente_email;

        public string Remetente_email
        {
            get { return remetente_email; }
            set { remetente_email = value; }
        }
        /// <summary>
        /// Each subject and message is stored verbatim as its own string. The authorization and
        /// cancellation pairs are independent of each other.
        /// </summary>
        string assunto_autorizacao_email;

        public string Assunto_autorizacao_email
        {
            get { return assunto_autorizacao_email; }
            set { assunto_autorizacao_email = value; }
        }
        string mensagem_autorizacao_email;

        public string Mensagem_autorizacao_email
        {
            get { return mensagem_autorizacao_email; }
            set { mensagem_autorizacao_email = value; }
        }
        string assunto_cancelamento_email;

        public string Assunto_cancelamento_email
        {
            get { return assunto_cancelamento_email; }
            set { assunto_cancelamento_email = value; }
        }
        string mensagem_cancelamento_email;

        public string Mensagem_cancelamento_email
        {
            get { return mensagem_cancelamento_email; }
            set { mensagem_cancelamento_email = value; }
        }
        /// <summary>
        /// Utilizassl_email and Utilizatls_email are strings, not bools, so any text is accepted.
        /// bool.Parse accepts only "true" or "false" in any letter case, ignoring surrounding
        /// whitespace, and throws on values such as "1".
        /// </summary>
        string utilizassl_email;

        public string Utilizassl_email
        {
            get { return utilizassl_email; }
            set { utilizassl_email = value; }
        }
        string utilizatls_email;

        public string Utilizatls_email
        {
            get { return utilizatls_email; }
            set { utilizatls_email = value; }
        }
        string assinatura_email;

        public string Assinatura_email
        {
            get { return assinatura_email; }
            set { assinatura_email = value; }
        }
        /// <summary>
        /// Certificado and Tipocertificado are plain strings; the class loads nothing from them.
        /// </summary>
        string certificado;

        public string Certificado
        {
            get { return certificado; }
            set { certificado = value; }
        }
        string tipocertificado;

        public string Tipocertificado
        {
            get { return tipocertificado; }
            set { tipocertificado = value; }
        }
        /// <summary>
        /// Idcsc and Csc_ are two separate strings; nothing checks that both are set together.
        /// </summary>
        string idcsc;

        public string Idcsc
        {
            get { return idcsc; }
            set { idcsc = value; }
        }
        string csc_;

        public string Csc_
        {
            get { return csc_; }
            set { csc_ = value; }
        }
        string senha_certificado;

        public string Senha_certificado
        {
            get { return senha_certificado; }
            set { senha_certificado = value; }
        }
        /// <summary>
        /// Kept as text rather than DateTime, so comparing it with the current date needs a parse
        /// whose format this class does not fix.
        /// </summary>
        string validade_certificado;

        public string Validade_certificado
        {
            get { return validade_certificado; }
            set { validade_certificado = value; }
        }

    }
}
