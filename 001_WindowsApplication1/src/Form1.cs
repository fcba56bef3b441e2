/*
 * Connects to a server and exchanges data with it through a native library called by P/Invoke,
 * driven by the form's buttons. The Init button calls Connexion with the server, login and
 * password fields; on return code 0 it unlocks the send, wait and close controls and locks the
 * connection fields. The send and wait handlers pass Serveur.Text as the target name, so it has to
 * keep naming the connected server, which the locked field ensures. Closing the connection or the
 * form calls CloseAllConnexion, and non-zero return codes are written to the log list.
 */
using System;
using System.Windows.Forms;

// CallingConvention
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;


namespace WindowsApplication1
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Form1 : System.Windows.Forms.Form
    {

        [global::System.Diagnostics.DebuggerNonUserCode()]
        public Form1()
        {
            // Closing the form calls CloseAllConnexion, so connections still open when the window
            // is closed get closed as well.
            FormClosed += new System.Windows.Forms.FormClosedEventHandler(Form1_FormClosed);
            //This call is required by the Windows Form Designer.
            InitializeComponent();

        }

        /// <summary>
        /// CloseConnexion
        /// </summary>
        /// <param name="TragetName">Serveur Name ou IPAddress, example: "localhost"</param>
        /// <returns>
        /// TELNET_OK = 0 or
        /// CTargetNotFound = -2
        /// </returns>
        [DllImport(@"c:\ExtraPuTTY.dll", EntryPoint = "CloseConnexion", CallingConvention = CallingConvention.StdCall)]
        private static extern int CloseConnexion(String TragetName);

        /// <summary>
        /// CloseAllConnexion
        /// </summary>
        [DllImport(@"c:\ExtraPuTTY.dll", EntryPoint = "CloseAllConnexion", CallingConvention = CallingConvention.StdCall)]
        private static extern void CloseAllConnexion();

        /// <summary>
        /// SendRcvData
        /// </summary>
        /// <param name="TragetName">Serveur Name ou IPAddress, example: "localhost"</param>
        /// <param name="Command">Command to send, exemple: "ls -al cd /var/..."</param>
        /// <param name="bufdata">bufdata</param>
        /// <param name="Sizedata">Sizedata</param>
        /// <param name="Settings">Settings</param>
        /// <returns>
        /// TELNET_OK = 0 or
        /// CTargetNotFound = -2 or
        /// CNotGoodParam = -5 or
        /// CBadCommand = -10
        /// </returns>
        [DllImport(@"c:\ExtraPuTTY.dll", EntryPoint = "SendRcvData", CallingConvention = CallingConvention.StdCall, CharSet = CharSet.Ansi)]
        private static extern int SendRcvData(String TragetName, String Command, String title, String comment, int capt, IntPtr bufdata, int Sizedata, int Settings);

        /// <summary>
        /// Connexion
        /// </summary>
        /// <param name="TragetName">Serveur Name ou IPAddress, example: "localhost"</param>
        /// <param name="Log">Login name</param>
        /// <param name="Pass">Password</param>
        /// <param name="Display">Display</param>
        /// <param name="proto">Protocole</param>
        /// <param name="rapport">rapport</param>
        /// <returns>
        /// TELNET_OK = 0 or
        /// CTargetNotFound = -2 
        /// </returns>
        [DllImport(@"c:\ExtraPuTTY.dll", EntryPoint = "Connexion", CallingConvention = CallingConvention.StdCall)]
        private static extern int Connexion(String TragetName, String Log, String Pass, int Display, Int64 proto, Int64 rapport);

        /// <summary>
        /// WaitingMessage
        /// </summary>
        /// <param name="TragetName">Serveur Name ou IPAddress, example: "localhost"</param>
        /// <param name="Message">Message to Waiting</param>
        /// <returns>
        /// TELNET_OK = 0 or
        /// CTargetNotFound = -2 or
        /// CNotGoodParam = -5 or
        /// CBadCommand = -10 or
        /// CTimeOutReached = -6
        /// </returns>
        [DllImport(@"c:\ExtraPuTTY.dll", EntryPoint = "WaitingMessage", CallingConvention = CallingConvention.StdCall)]
        private static extern int WaitingMessage(String TragetName, String Message, String title, String comment, Int64 capt);

        private void test_Click(System.Object sender, System.EventArgs e)
        {
            int ret;

            // The checkbox sets the Display argument: 1 when checked, which is its initial state,
            // 0 otherwise; proto and rapport are always passed as 0.
            if (CheckBox1.Checked)
            {
                ret = Connexion(Serveur.Text, TextBox2.Text, password.Text, 1, 0, 0);
            }
            else
            {
                ret = Connexion(Serveur.Text, TextBox2.Text, password.Text, 0, 0, 0);
            }

            // Zero is the success code; only then are the send, wait and close controls enabled.
            if (ret == 0)
            {
                ListBox1.Items.Add("Connexion with serveur : " + Serveur.Text + " : OK");
                Button1.Enabled = true;
                Button2.Enabled = true;
                Button3.Enabled = true;
                TextBox1.Enabled = true;
                CheckBox1.Enabled = false;
                test.Enabled = false;
                // Locking the server field keeps Serveur.Text equal to the connected target,
                // because every later call uses it to find the connection.
                Serveur.Enabled = false;
                TextBox2.Enabled = false;
                password.Enabled = false;

            }
            else
            {
                // On failure the code is logged and the three inputs are cleared, so the user must
                // type them again before retrying.
                ListBox1.Items.Add("Failed to made connexion to serveur : " + Serveur.Text + " Erreur : " + ret.ToString());
                Serveur.Text = "";
                TextBox2.Text = "";
                password.Text = "";
            }
        }

        private void Button1_Click(System.Object sender, System.EventArgs e)
        {

            // The library writes its reply into this 1,000,000-byte unmanaged buffer, and the same
            // size is passed as Sizedata so both sides agree on its length.
            IntPtr ptrBuff = Marshal.AllocHGlobal(1000000);
            // The command box stays disabled while the call blocks, then is enabled again after
            // both success and failure.
            TextBox1.Enabled = false;
            int ret = SendRcvData(Serveur.Text, TextBox1.Text, "", "", 2000, ptrBuff, 1000000, 0);
            if (ret == 0)
            {
                // PtrToStringAnsi reads up to the first zero byte, so only the text the library
                // wrote before its terminator is shown.
                String content = Marshal.PtrToStringAnsi(ptrBuff);
                EditResult.Text = content;
            }
            else
            {
                // The reply box keeps its earlier text when the send fails; only the log gets the
                // error code.
                ListBox1.Items.Add("Impossible to send data to serveur : " + Serveur.Text + " Erreur : " + ret.ToString());
            }
            // The reply has already been copied into a managed string, so the buffer can be freed
            // whatever the return code was.
            if (ptrBuff != IntPtr.Zero)
                Marshal.FreeHGlobal(ptrBuff);
            TextBox1.Enabled = true;

        }

        /// <summary>
        /// Every connection is closed, not just the one named in Serveur, and the form goes back to
        /// its state before connecting.
        /// </summary>
        private void Button2_Click(System.Object sender, System.EventArgs e)
        {
            CloseAllConnexion();
            ListBox1.Items.Add("Closed connexion with serveur : " + Serveur.Text);
            Button1.Enabled = false;
            Button2.Enabled = false;
            Button3.Enabled = false;
            TextBox1.Enabled = false;
            CheckBox1.Enabled = true;
            test.Enabled = true;
            Serveur.Enabled = true;
            TextBox2.Enabled = true;
            password.Enabled = true;
        }

        private void Form1_FormClosed(System.Object sender, System.Windows.Forms.FormClosedEventArgs e)
        {
            CloseAllConnexion();
        }

        private void Button3_Click(System.Object sender, System.EventArgs e)
        {
            TextBox1.Enabled = false;
            // Here TextBox1 holds the text to wait for rather than a command to send, and 10000 is
            // passed as capt.
            int ret = WaitingMessage(Serveur.Text, TextBox1.Text, "", "", 10000);
            if (ret == 0)
            {
                MessageBox.Show("Message : -" + TextBox1.Text + " -,has been received on serveur before timeout");
            }
            else if (ret == -6)
            {
                // -6 is the timeout code in the declared return values, so a timeout shows a
                // message box while any other non-zero code is logged.
                MessageBox.Show("Message : -" + TextBox1.Text + " -,has not been received on serveur before timeout");
            }
            else
            {
                ListBox1.Items.Add("Impossible to waiting on message :" + TextBox1.Text + "on serveur : " + Serveur.Text + " Erreur : " + ret.ToString());
            }
            TextBox1.Enabled = true;
        }
    }

}
