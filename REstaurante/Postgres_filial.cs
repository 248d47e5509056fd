/*
 * Opens PostgreSQL connections using settings read from a local ip.ini file, and runs SQL text on
 * a background task in three ways: a command that reports failure as a message, a query that fills
 * a DataTable, and a reader that returns one integer. Every call opens a fresh connection through
 * bancoDbOpen, and each path closes that connection itself when it is done.
 */
namespace REstaurante
{
    using System;
    using System.Data;
    using Npgsql;
    using System.Threading.Tasks;

   

    public class Postgres_filial{

        /// <summary>
        /// Holds only the most recently opened connection, and every bancoDbOpen call replaces it,
        /// so the methods here work with the returned object instead.
        /// </summary>
        private static NpgsqlConnection conn;

        static string connString_{
        get {
                string line;
                string[] dt = null;
                string _conexao = null;
                System.IO.StreamReader reader = null;
                 try {
                                          
                      reader = new System.IO.StreamReader("ip.ini");
                      
                      // Each line overwrites the result, so the last line wins. A line needs the
                      // server before the first comma and the database after it, so "host,loja"
                      // gives Server=host and Database=loja.
                      while ((line = reader.ReadLine()) != null)
                      {
                          dt = line.Split(','); 

                          _conexao = "Server=" + dt[0].ToString() + ";" +
                                    "Port=5432;" +
                                    "Database=" + dt[1].ToString() + ";User Id=postgres; " +
                                    "password=postgres;Pooling=false;Connection Lifetime=0;";
                      }            
                      reader.Close(); 

                  }catch{ reader?.Close(); }

                  // A missing file or a line without a comma lands in the catch, so this returns
                  // the previous line's string or null.
                  return _conexao;
             }
        }

        public static NpgsqlConnection bancoDbOpen(){
            conn = new NpgsqlConnection(connString_);
            conn.Open();
            return conn;
        } 
        
        /// <summary>
        /// The task resolves to null on success and to the exception message on failure, so callers
        /// check the string rather than catching an exception.
        /// </summary>
        public static Task<string> excutar_script(string script){          
           return  Task.Run(() =>
                    {
                        string error = null;
                        NpgsqlCommand cmd = null;
                        try
                        {                 
                            cmd = new NpgsqlCommand(script, bancoDbOpen());
                            cmd.ExecuteNonQuery();                                               
                            cmd.Connection.Close();
                        }
                        catch (Exception e)
                        {
                           error = e.Message;                                                   
                           cmd?.Connection.Close();
                        }
                        return error;
            });            
        }
        
        

        public static Task<DataTable> consulta(string script){
            return  Task.Run(() =>
                    {
                       DataTable dtSelect = new DataTable();NpgsqlDataAdapter daSelect = null;try{
                          daSelect = new NpgsqlDataAdapter(script, bancoDbOpen());                    
                          daSelect.Fill(dtSelect);
                          daSelect.SelectCommand.Connection.Close();                         
                       }catch (Exception){
                           daSelect?.SelectCommand.Connection.Close();
                           // Unlike excutar_script, errors propagate here and fault the returned
                           // task.
                           throw;
                       }return dtSelect;
                    });            
        }

        public static Task<int> retornar_count(string script){ 
            return Task.Run(() =>
                    {

                        int count = 0;
                        // CloseConnection makes Ler.Close() also close the connection. Only the
                        // first column of the last row is kept, and no rows leave 0, so a count
                        // query that returns 7 yields 7.
                        NpgsqlDataReader Ler = new NpgsqlCommand(script, bancoDbOpen()).ExecuteReader(CommandBehavior.CloseConnection);  

                        while (Ler.Read())
                        {
                            count = Convert.ToInt32(Ler[0].ToString());                  
                        }
                        Ler.Close();
                        return count;
                    });
        } 
    }
}
