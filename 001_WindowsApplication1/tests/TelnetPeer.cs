/*
 * Serves one Telnet-style session on a loopback port chosen by the system, on a background thread.
 * The constructor starts the listener, puts its address in the TELNET_STUB_TARGET environment
 * variable and starts Serve. Serve accepts one client, prompts for login and password, sets
 * LoggedIn, then echoes lines until the client closes. Serve catches every exception, so Ended is
 * set however the session finishes.
 */
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace WindowsApplication1.Tests
{
    /// <summary>A Telnet server on loopback for one session: asks for login and password, then answers each line.
    /// It points the stand-in's setting at itself.</summary>
    internal sealed class TelnetPeer : IDisposable
    {
        /// <summary>
        /// Port 0 lets the system pick a free port, which the constructor reads back from
        /// LocalEndpoint.
        /// </summary>
        private readonly TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
        internal readonly ManualResetEventSlim LoggedIn = new ManualResetEventSlim();
        internal readonly ManualResetEventSlim Ended = new ManualResetEventSlim();
        internal string Login;
        internal string Password;

        internal TelnetPeer()
        {
            listener.Start();
            Environment.SetEnvironmentVariable("TELNET_STUB_TARGET", "127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port);
            new Thread(Serve) { IsBackground = true }.Start();
        }

        private void Serve()
        {
            try
            {
                using (TcpClient client = listener.AcceptTcpClient())
                using (NetworkStream stream = client.GetStream())
                {
                    // A three-byte Telnet command beginning with IAC (255) goes before the prompt,
                    // so the client must handle commands as well as text.
                    Send(stream, "\xff\xfd\x18login: ");
                    Login = ReadLine(stream);
                    Send(stream, "Password: ");
                    Password = ReadLine(stream);
                    // Set only after both Login and Password are assigned, so a thread that waits
                    // on it sees them.
                    LoggedIn.Set();
                    Send(stream, "Welcome\r\n$ ");
                    string line;
                    while ((line = ReadLine(stream)) != null)
                        Send(stream, "you said " + line + "\r\n$ ");
                }
            }
            catch (Exception) { }
            // Reached on a normal close and also after any failure, including when Dispose stops
            // the listener before a client connects.
            Ended.Set();
        }

        private static void Send(Stream stream, string text)
        {
            // ISO-8859-1 maps each char from 0 to 255 to a single byte, so "\xff" goes out as byte
            // 255.
            byte[] bytes = Encoding.GetEncoding("iso-8859-1").GetBytes(text);
            stream.Write(bytes, 0, bytes.Length);
        }

        /// <summary>Reads one line, Telnet commands (IAC verb option) skipped; null once the session has ended.</summary>
        private static string ReadLine(Stream stream)
        {
            StringBuilder line = new StringBuilder();
            int b;
            while ((b = stream.ReadByte()) >= 0)
            {
                if (b == 255)
                {
                    // Skips the two bytes after IAC, the verb and the option. Every command is
                    // taken to be three bytes long.
                    stream.ReadByte();
                    stream.ReadByte();
                }
                else if (b == '\n')
                    return line.ToString().TrimEnd('\r');
                else
                    line.Append((char)b);
            }
            // At end of stream, any partial line without '\n' is dropped and null is returned,
            // which ends the echo loop in Serve.
            return null;
        }

        public void Dispose()
        {
            // Stopping the listener makes a pending AcceptTcpClient throw, and Serve catches that.
            // It does not close a client that was already accepted.
            listener.Stop();
        }
    }
}
