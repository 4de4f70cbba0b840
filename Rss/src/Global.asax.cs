namespace Rss {
    using System;
    using System.ComponentModel;
    using System.Web;
    using System.Web.SessionState;

    /// <summary>
    /// Summary description for Global.
    /// </summary>
    public class Global : System.Web.HttpApplication {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Designer setup must run in the constructor so the components container exists for the
        /// lifetime of this application instance.
        /// </summary>
        public Global() {
            InitializeComponent();
        }

        #region Web Form Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
        }
        #endregion

        /// <summary>
        /// All application and session event handlers below are intentionally empty; the site keeps
        /// no global or session state.
        /// </summary>
        public void Application_Start(Object sender, EventArgs e) {
        }

        public void Session_Start(Object sender, EventArgs e) {
        }

        public void Application_BeginRequest(Object sender, EventArgs e) {
        }

        public void Application_AuthenticateRequest(Object sender, EventArgs e) {
        }

        public void Application_Error(Object sender, EventArgs e) {
        }

        public void Session_End(Object sender, EventArgs e) {
        }

        public void Application_End(Object sender, EventArgs e) {
        }
    }
}
