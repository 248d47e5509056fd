/*
 * Runs PostgreSQL work through Npgsql: each helper opens a new connection from settings read out
 * of files, runs one script on a thread-pool task and closes that connection before the task ends.
 * Commands report failure as a returned message, while queries let exceptions reach the awaiting
 * caller. Values for $1, $2 and so on are bound by position. The static conn field is overwritten
 * by every open, so it only names the latest connection.
 */
namespace REstaurante
{ 
    using System;
    using System.Data;
    using Npgsql; 
    using System.Threading.Tasks;

    using Xamarin.Forms;

    public class conexao_postgres{

        public static login l = new login();

        private static NpgsqlConnection conn ;
        
        /// <summary>
        /// Built on every open, so new contents in those files apply to the next query;
        /// Pooling=false makes each open a real new connection, and Timeout=5 limits the connect
        /// wait to five seconds.
        /// </summary>
        static string connString => "Server = " + System.IO.File.ReadAllText(l.file) +"; Port = 5432; Database = " + System.IO.File.ReadAllText(l.txt_base) + "; User Id = postgres; password = postgres; Pooling = false; Connection Lifetime = 0; Timeout=5;";

        public static NpgsqlConnection bancoDbOpen(){
            conn = new NpgsqlConnection(connString);
            conn.Open();
            return conn;
        }

        // Os valores de parametros entram no script como $1, $2...
        static NpgsqlCommand comando(string script, object[] parametros)
        {
            NpgsqlCommand cmd = new NpgsqlCommand(script, bancoDbOpen());
            foreach (object valor in parametros)
            {
                // Unnamed parameters are bound by order: the first value to $1, the second to $2.
                cmd.Parameters.Add(new NpgsqlParameter { Value = valor });
            }
            return cmd;
        }

        public static Task<string> excutar_script(string script, params object[] parametros)
        {          
                return Task.Run(() =>
                {
                    string erro = null;
                    NpgsqlCommand cmd = null;
                    try
                    {                 
                        cmd = comando(script, parametros);
                        cmd.ExecuteNonQuery();                                               
                        cmd.Connection.Close();
                    }
                    catch (Exception ex)
                    {
                        erro = ex.Message;                                                   
                        cmd?.Connection.Close();
                    }
                    // null means success; any failure, including the open, comes back as the
                    // exception message.
                    return erro;
                });            
        }

        public static Task<DataTable> consulta(string script)
        {           
                return Task.Run(() =>
                {
                    DataTable dt = new DataTable();
                    NpgsqlDataAdapter da = null;
                    try
                    {
                        da = new NpgsqlDataAdapter(script, bancoDbOpen());                    
                        da.Fill(dt);
                        da.SelectCommand.Connection.Close();
                    }
                    catch (Exception)
                    {
                        da?.SelectCommand.Connection.Close();
                        throw;
                    }
                    return dt;
                });            
        }

        public static Task<int> retornar_count(string script)
        {

            int count = 0; 

            return Task.Run(() =>
            {
                NpgsqlDataReader Ler = new NpgsqlCommand(script, bancoDbOpen()).ExecuteReader(CommandBehavior.CloseConnection);

                while (Ler.Read())
                {
                    // Each row overwrites count, so the result is the first column of the last
                    // row, and 0 with no rows; a NULL gives an empty string, which Convert.ToInt32
                    // rejects.
                    count = Convert.ToInt32(Ler[0].ToString());
                }
                Ler.Close();

                return count;
            });
        }

        public static Task<double> retornar_valor(string script){

            double valor = 0; 

            return Task.Run(() =>
            {
                NpgsqlDataReader Ler = new NpgsqlCommand(script, bancoDbOpen()).ExecuteReader(CommandBehavior.CloseConnection);

                while (Ler.Read())
                {
                    // The value goes to text and back in the same current culture, so 12.5
                    // survives as "12,5" under pt-BR.
                    valor = Convert.ToDouble(Ler[0].ToString());
                }
                Ler.Close();

                return valor;
            });            
        }

        public static Task<string> retornar_string(string script, params object[] parametros){

            string str = "";

            return Task.Run(() =>
            {
                NpgsqlDataReader Ler = comando(script, parametros).ExecuteReader(CommandBehavior.CloseConnection);

                while (Ler.Read())
                {
                    // The empty string stands both for no row and for a NULL value.
                    str = Ler[0].ToString();                
                }
                Ler.Close();
                return str;
            });
        }
    }
}
