/*
 * Holds one record's values in nine private fields, each exposed through a public read-write
 * property that returns or stores the field unchanged, with no checks, defaults or conversion. No
 * member refers to another, so values can be set in any order and the class itself enforces no
 * relation between them.
 */
using System;

namespace Tabelas
{
    public class caixa_
    {
        /// <summary>
        /// Until a setter runs, int fields read 0 and DateTime fields read DateTime.MinValue, so a
        /// property cannot tell an unset value from a stored zero or minimum date.
        /// </summary>
        private int cod_empresa;
        private int codigo_pv;
        private int usuario;
        /// <summary>
        /// Date and time are kept in separate DateTime fields that the class never combines, so
        /// each keeps the whole DateTime passed in, including its own date and time parts.
        /// </summary>
        private DateTime data_abertura;
        private DateTime hora_abertura;
        private DateTime data_fechamento;
        private DateTime hora_fechamento;
        /// <summary>
        /// Starts as null, so Status returns null until assigned; any string, the empty one
        /// included, is stored as given.
        /// </summary>
        private String status;
        private int usuario_fechamento;

        public int Cod_empresa
        {
            get
            {
                return this.cod_empresa;
            }

            set
            {
                cod_empresa = value;
            }
        }

        public int Codigo_pv
        {
            get
            {
                return this.codigo_pv;
            }

            set
            {
                codigo_pv = value;
            }
        }

        public int Usuario
        {
            get
            {
                return this.usuario;
            }

            set
            {
                usuario = value;
            }
        }

        public DateTime Data_abertura
        {
            get
            {
                return this.data_abertura;
            }

            set
            {
                data_abertura = value;
            }
        }

        public DateTime Hora_abertura
        {
            get
            {
                return this.hora_abertura;
            }

            set
            {
                hora_abertura = value;
            }
        }

        public DateTime Data_fechamento
        {
            get
            {
                return this.data_fechamento;
            }

            set
            {
                data_fechamento = value;
            }
        }

        public DateTime Hora_fechamento
        {
            get
            {
                return this.hora_fechamento;
            }

            set
            {
                hora_fechamento = value;
            }
        }

        public string Status
        {
            get
            {
                return this.status;
            }

            set
            {
                status = value;
            }
        }

        public int Usuario_fechamento
        {
            get
            {
                return this.usuario_fechamento;
            }

            set
            {
                usuario_fechamento = value;
            }
        }
    }
}
