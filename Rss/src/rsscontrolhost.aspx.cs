/*
 * Page that hosts an RSS user control and, on every Load, passes it the UserRSS application
 * setting as the feed URL. Init runs InitializeComponent first.
 */
namespace Rss {
    using System;
    using System.Configuration;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;

    public class RSSControlHost : System.Web.UI.Page {

        private RSS _rss1;

        public RSSControlHost() {
            base.Init += new System.EventHandler(Page_Init);
            base.Load += new System.EventHandler(Page_Load);
        }
        
        /// <summary>
        /// The setter only stores the control. rss1 must be assigned before Load, or FillPage is
        /// called on null.
        /// </summary>
        protected virtual RSS rss1 {
            get {
                return this._rss1;
            }
            set {
                if ((this._rss1 != null)) {
                }
                this._rss1 = value;
                if ((this._rss1 != null)) {
                }
            }
        }
        
        private void Page_Init(object sender, System.EventArgs e) {
            //CODEGEN: This method call is required by the ASP.NET Web Form Designer
            //Do not modify it using the code editor.
            InitializeComponent();
        }
        
        private void Page_Load(object sender, System.EventArgs e) {
            // AppSettings returns null for a missing key. RSS.FillPage then throws inside its own
            // try and redirects to error.aspx.
            rss1.FillPage(System.Configuration.ConfigurationSettings.AppSettings["UserRSS"]);
        }
        
        #region Web Form Designer generated code
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        private void InitializeComponent() {
        }

        private object designerPlaceholderDeclaration;
        #endregion
    }

}
