/*
 * Tests for startup, login and the options menu. Each test drives the app with text commands
 * through Iniciar and Fazer, then checks the returned screen text, its alerts and the settings
 * files that Arquivo names (base.txt, ip.txt, impressora.txt). LoginTests covers connecting,
 * looking up a user code, and a stored session that survives a restart until logout. OpcoesTests
 * covers changing the server IP, the database name and the Bluetooth printer; each choice is
 * written to its file and followed by a reconnect.
 */
using System.IO;
using Xunit;

namespace REstaurante.Tests
{
    public class LoginTests : Aplicativo
    {
        [Fact]
        public void Inicio_conecta_ou_mostra_o_erro_com_servidor_e_base()
        {
            string inicio = Iniciar();
            Assert.Contains("ALERTA Aviso: Conectado", inicio);
            Assert.Contains("== login", inicio);
            // A fresh start has no printer chosen, so impressora.txt is empty.
            Assert.Equal("", File.ReadAllText(Arquivo("impressora.txt")));

            Fazer("quit");
            // Pointing base.txt at a missing database makes the next start show the server error,
            // followed by the server address, the database name and the device IP.
            File.WriteAllText(Arquivo("base.txt"), "nao_existe");
            string erro = Iniciar();
            Assert.Contains("database \"nao_existe\" does not exist\nServer = 127.0.0.1\nDatabase = nao_existe\nSeu IP: ", erro);
        }

        [Fact]
        public void Codigo_mostra_o_nome_e_ENTRAR_abre_a_pagina_inicial()
        {
            Sql("insert into usuarios values (7, 'Carlos')");
            Iniciar();
            // Code 8 has no user row, so the name stays blank and ENTRAR leaves the login page
            // showing; code 7 fills in Carlos and opens the home page with the name in upper case.
            Assert.Contains("xnome: \n", Fazer("type xuser 8"));
            Assert.Contains("== login", Fazer("tap ENTRAR"));

            Assert.Contains("xnome: Carlos\n", Fazer("type xuser 7"));
            Assert.Contains("xusuario: CARLOS", Fazer("tap ENTRAR"));
        }

        [Fact]
        public void Sessao_guardada_abre_a_pagina_inicial_ate_o_logoff()
        {
            Entrar();
            Fazer("quit");
            // The session survives quit: restarting after Entrar goes straight to the home page.
            Assert.Contains("xusuario: CARLOS", Iniciar());

            Assert.Contains("== login", Fazer("tap logout.png"));
            Fazer("quit");
            // Logging out clears the stored session, so the next start shows the login page again,
            // and a new login followed by logout returns there too.
            Assert.Contains("== login", Iniciar());
            Assert.Contains("== login", Fazer("type xuser 7", "tap ENTRAR", "tap logout.png"));

            // With the database out of reach, a stored session opens the login page with the error.
            Fazer("type xuser 7", "tap ENTRAR", "quit");
            File.WriteAllText(Arquivo("base.txt"), "nao_existe");
            string sem_banco = Iniciar();
            Assert.Contains("ALERTA Aviso: 3D000: database \"nao_existe\" does not exist", sem_banco);
            Assert.Contains("== login", sem_banco);
        }
    }

    public class OpcoesTests : Aplicativo
    {
        [Fact]
        public void Novo_IP_grava_o_arquivo_e_reconecta()
        {
            Iniciar();
            // prat0.png opens the options menu, where Novo IP asks for the server address.
            Fazer("tap prat0.png", "tap Novo IP", "type xIP 127.0.0.2");
            string erro = Fazer("tap Confirmar");
            Assert.Contains("ALERTA Erro: Failed to connect to 127.0.0.2", erro);
            Assert.Contains("== conf_ip", erro);
            // The new IP is written to ip.txt even though connecting to it fails, and the screen
            // stays on conf_ip so the address can be corrected.
            Assert.Equal("127.0.0.2", File.ReadAllText(Arquivo("ip.txt")));

            Assert.Contains("== login", Fazer("type xIP 127.0.0.1", "tap Confirmar"));
            Assert.Equal("127.0.0.1", File.ReadAllText(Arquivo("ip.txt")));
        }

        [Fact]
        public void Nova_base_grava_o_arquivo_e_reconecta()
        {
            Iniciar();
            Fazer("tap prat0.png", "tap Nova Base de Dados", "type xbase outra");
            string erro = Fazer("tap Confirmar");
            Assert.Contains("ALERTA Erro: 3D000: database \"outra\" does not exist", erro);
            // An unknown database name alerts with the server's 3D000 error and keeps the
            // conf_base page open.
            Assert.Contains("== conf_base", erro);

            Assert.Contains("== login", Fazer("type xbase restaurante_testes", "tap Confirmar"));
            Assert.Equal("restaurante_testes", File.ReadAllText(Arquivo("base.txt")));
        }

        [Fact]
        public void Impressora_lista_as_pareadas_e_grava_a_escolhida()
        {
            Iniciar();
            Fazer("tap prat0.png");
            Assert.Contains("ALERTA Alert: Nenhuma impressora bluetooth detectada.", Fazer("tap Impressora"));

            // ANDROID_BLUETOOTH_PAIRED lists the paired printers separated by semicolons, and the
            // picker shows them in that order, so picking index 1 writes Cozinha to
            // impressora.txt.
            System.Environment.SetEnvironmentVariable("ANDROID_BLUETOOTH_PAIRED", "Caixa;Cozinha");
            Fazer("back");
            Assert.Contains("picker xpicker:  (0 Caixa, 1 Cozinha)", Fazer("tap Impressora"));
            Assert.Contains("== login", Fazer("pick xpicker 1", "tap Confirmar"));
            Assert.Equal("Cozinha", File.ReadAllText(Arquivo("impressora.txt")));
        }
    }
}
