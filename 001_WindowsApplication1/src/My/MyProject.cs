/*
 * Runs the Windows Forms program through the Visual Basic application framework. Main passes its
 * arguments to the one MyApplication instance held by MyProject, and its Run calls
 * OnCreateMainForm to build Form1 as the main form. Run returns after that form closes, and the
 * settings are saved at shutdown.
 */
namespace WindowsApplication1.My
{

    [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
    internal partial class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
    {

        [global::System.STAThread()]
        internal static void Main(string[] Args)
        {
            My.MyProject.Application.Run(Args);
        }

        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        public MyApplication()
        {
            this.SaveMySettingsOnExit = true;
        }

        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        protected override void OnCreateMainForm()
        {
            this.MainForm = new global::WindowsApplication1.Form1();
        }
    }

    [global::Microsoft.VisualBasic.HideModuleName()]
    internal static class MyProject
    {
        /// <summary>
        /// Created once, when MyProject is first used, so Main and every other caller of
        /// Application share the same instance.
        /// </summary>
        private static readonly MyApplication m_MyApplication = new MyApplication();

        internal static MyApplication Application
        {
            get
            {
                return m_MyApplication;
            }
        }
    }
}
