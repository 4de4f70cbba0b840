/*
 * Page class that hooks its Init and Load handlers in the constructor. Init runs
 * InitializeComponent, and Load runs Loadfeeds on every request. Its one control reference,
 * HyperLink1, is kept in a private field behind a protected virtual property.
 */
namespace Rss {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;

    /// <summary>
    ///Summary description for Mobile
    ///</summary>
    public class Mobile : System.Web.UI.Page {

        private System.Web.UI.WebControls.HyperLink _HyperLink1;

        /// <summary>
        /// Handlers are attached here, not by automatic wiring. The framework still raises Init
        /// before Load, whatever order they are added in.
        /// </summary>
        public Mobile() {
            base.Load += new System.EventHandler(Page_Load);
            base.Init += new System.EventHandler(Page_Init);
        }
        
        /// <summary>
        /// There is no IsPostBack check, so Loadfeeds runs on first requests and postbacks alike.
        /// </summary>
        private void Page_Load(object sender, System.EventArgs e) {
            Loadfeeds();
        }
        
        private void Page_Init(object sender, System.EventArgs e) {
            //CODEGEN: This method call is required by the ASP.NET Web Form Designer
            //Do not modify it using the code editor.
            InitializeComponent();
        }

        private void Loadfeeds() {
            
        }

        protected virtual System.Web.UI.WebControls.HyperLink HyperLink1 {
            get {
                return this._HyperLink1;
            }
            set {
                if ((this._HyperLink1 != null)) {
                }
                this._HyperLink1 = value;
                if ((this._HyperLink1 != null)) {
                }
            }
        }
        
        #region Web Form Designer generated code
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        private void InitializeComponent() {
        }

        private object designerPlaceholderDeclaration;
        #endregion
    }

}
