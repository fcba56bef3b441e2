/*
 * Drives Form1 end to end through its controls against a loopback TelnetPeer. StartTests runs the
 * program's entry point and acts on the form from a timer, because Main blocks in its message loop
 * until the form closes. Form1Tests shows a new form for each test, clicks its buttons and checks
 * the list, the fields and which controls are enabled. Tests run one at a time because each peer
 * sets a process-wide environment variable and all forms share Application.OpenForms.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace WindowsApplication1.Tests
{
    public class StartTests
    {
        /// <summary>Once a form that fits is open, hands it to act on the message loop; returns the timer that looks.</summary>
        internal static Timer WhenShown(Func<Form, bool> fits, Action<Form> act)
        {
            // A Windows Forms timer ticks on the UI thread only while a message loop is pumping,
            // such as Main's Run or a modal box, so it checks every 50 ms from inside that loop.
            Timer timer = new Timer { Interval = 50 };
            timer.Tick += (sender, e) =>
            {
                Form form = Application.OpenForms.Cast<Form>().FirstOrDefault(fits);
                if (form == null)
                    return;
                // Stopped before act runs, because act can pump messages while it clicks or
                // closes, and another tick would then act on the same form a second time.
                timer.Stop();
                act(form);
            };
            timer.Start();
            return timer;
        }

        [Fact]
        public void StartOpensForm1AndClosingItEndsTheSessionsAndTheProgram()
        {
            using (TelnetPeer peer = new TelnetPeer())
            {
                Form1 shown = null;
                // Waiting for Visible makes sure the form has been shown inside Main's message
                // loop before the test clicks and closes it.
                WhenShown(form => form is Form1 && form.Visible, form =>
                {
                    shown = (Form1)form;
                    shown.Serveur.Text = "myhost";
                    shown.test.PerformClick();
                    shown.Close();
                });
                // Main returns once its main form is closed.
                typeof(Form1).Assembly.EntryPoint.Invoke(null, new object[] { new string[0] });
                // A null here means the timer never found a visible Form1 before Main returned.
                Assert.NotNull(shown);
                // Closing the form must drop the peer's connection, which sets Ended within five
                // seconds.
                Assert.True(peer.Ended.Wait(5000));
            }
        }
    }

    public class Form1Tests : IDisposable
    {
        /// <summary>
        /// xUnit builds a new instance for each test, so every test gets its own peer and form. The
        /// peer is created first, so its port is published before the form exists.
        /// </summary>
        private readonly TelnetPeer peer = new TelnetPeer();
        private readonly Form1 form = new Form1();

        public Form1Tests()
        {
            form.Show();
            // No message loop runs in the test, so DoEvents lets the form handle the messages that
            // showing it queued.
            Application.DoEvents();
        }

        public void Dispose()
        {
            form.Close();
            peer.Dispose();
        }

        private void Init(string server)
        {
            form.Serveur.Text = server;
            form.TextBox2.Text = "user";
            form.password.Text = "secret";
            form.test.PerformClick();
        }

        /// <summary>Clicks the button, then reads and dismisses the message box that it shows.</summary>
        private static string ClickAndDismissMessageBox(Button button)
        {
            string text = null;
            // Matches the first open form that is not Form1, which is the message box. Its text
            // comes from the private field msgbox_text by reflection.
            Timer timer = StartTests.WhenShown(form => !(form is Form1), box =>
            {
                text = (string)box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box);
                // Clicking the box's first button closes the modal box, so the PerformClick below
                // can return.
                box.Controls.OfType<Button>().First().PerformClick();
            });
            // Blocks in the box's modal loop, during which the timer ticks and dismisses it.
            button.PerformClick();
            // Stops the timer when no box appeared, so it cannot act on a later form. text then
            // stays null.
            timer.Stop();
            return text;
        }

        private void AssertSessionControls(bool open)
        {
            // The session buttons and TextBox1 are enabled only while connected, and CheckBox1,
            // test and the login fields only while not. For example, open = true expects true four
            // times, then false five times.
            Assert.Equal(new[] { open, open, open, open, !open, !open, !open, !open, !open },
                new Control[] { form.Button1, form.Button2, form.Button3, form.TextBox1, form.CheckBox1, form.test, form.Serveur, form.TextBox2, form.password }.Select(c => c.Enabled));
        }

        [Fact]
        public void InitLogsInAndSwapsTheControls()
        {
            Init("myhost");
            Assert.Equal("Connexion with serveur : myhost : OK", form.ListBox1.Items[0]);
            // Login and Password are written on the peer's thread before LoggedIn is set, so they
            // are read only after the wait.
            Assert.True(peer.LoggedIn.Wait(5000));
            Assert.Equal(new[] { "user", "secret" }, new[] { peer.Login, peer.Password });
            AssertSessionControls(true);
        }

        [Fact]
        public void InitWithoutServerNameLogsTheFailureAndClearsTheFields()
        {
            Init("");
            // The empty server name leaves two spaces before "Erreur", and the connection attempt
            // fails with -2.
            Assert.Equal("Failed to made connexion to serveur :  Erreur : -2", form.ListBox1.Items[0]);
            // Concatenating the three fields checks that all of them were cleared.
            Assert.Equal("", form.Serveur.Text + form.TextBox2.Text + form.password.Text);
            AssertSessionControls(false);
        }

        [Fact]
        public void SendRcvShowsTheAnswerToTheCommandInData()
        {
            Init("myhost");
            form.TextBox1.Text = "ls -al";
            form.Button1.PerformClick();
            // The peer answers each line with "you said " followed by the line.
            Assert.Contains("you said ls -al", form.EditResult.Text);
        }

        [Theory]
        [InlineData("Welcome", "has been received")]
        [InlineData("Goodbye", "has not been received")]
        public void WaitingOnMsgTellsWhetherTheTextArrived(string text, string result)
        {
            Init("myhost");
            form.TextBox1.Text = text;
            // "Welcome" is what the peer sends after login, and it never sends "Goodbye", so only
            // the first case is received.
            Assert.Equal("Message : -" + text + " -," + result + " on serveur before timeout", ClickAndDismissMessageBox(form.Button3));
        }

        [Fact]
        public void ClosedConnexionEndsTheSessionAndAllowsInitAgain()
        {
            Init("myhost");
            form.Button2.PerformClick();
            Assert.True(peer.Ended.Wait(5000));
            // Index 1 because the connection line from Init is entry 0.
            Assert.Equal("Closed connexion with serveur : myhost", form.ListBox1.Items[1]);
            AssertSessionControls(false);
        }
    }
}
