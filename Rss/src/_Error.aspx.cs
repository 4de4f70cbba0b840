/*
 * Fills an error page's two labels from the request. The constructor wires Init and Load. Init
 * runs an empty InitializeComponent. Load picks a headline from the aspxerrorpath query value,
 * then shows the server's last exception message, falling back to a hint to press Back. The panel
 * and label properties wrap the private fields at the end, and Load writes only the two labels.
 */
namespace Rss {
    using System;
    using System.Resources;
    using System.Web;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using RssFetcher;

    /// <summary>
    /// Summary description for _Error.
    /// </summary>
    public class _Error : Page {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
        }

        private void Page_Init(Object sender, EventArgs e) {
            //
            // CODEGEN: This call is required by the ASP.NET Web Form Designer.
            //
            InitializeComponent();
        }
        /// <summary>
        /// Both handlers are private, so these subscriptions are how they get attached; Init fires
        /// before Load on each request.
        /// </summary>
        public _Error() {
            Init += new EventHandler(this.Page_Init);
            Load += new EventHandler(this.Page_Load);
        }
        #region Web Form Designer generated code
        private object designerPlaceholderDeclaration;
        #endregion
        private void Page_Load(Object sender, EventArgs e) {
            
            // The error path is compared case-sensitively against one exact virtual path, so a
            // different casing or application root falls into the download-failure message.
            if (Request.QueryString["aspxerrorpath"] == "/rss/rsspage.aspx") {
                // For example, aspxerrorpath equal to "/rss/rsspage.aspx" selects this text.
                lblError.Text = "Sorry, there was an error displaying your RSS feed. Please check the feed is valid";
            } else {
                // Used for any other value, including a missing aspxerrorpath, because a null
                // query value compares unequal to the path.
                lblError.Text = "Sorry, unable to download feed";
            }
            
            // GetLastError is null when this page is reached by redirect rather than transfer, and
            // the resulting exception selects the fallback text.
            try {
                // Only the exception message is shown, HTML-encoded, never its stack trace.
                lbldetail.Text = HttpUtility.HtmlEncode(Server.GetLastError().Message);
            }
            catch {
                // The bare catch takes any exception from the try, not only the null last error,
                // so every failure there ends with this text.
                lbldetail.Text = "Please press Back";
            }
         
           
            
        }
        /// <summary>
        /// Panel1 and Panel2 are not read or written by Page_Load.
        /// </summary>
        protected virtual Panel Panel1 {
            get {
                return this._Panel1;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Panel1 != null)) {
                }
                this._Panel1 = value;
                if ((this._Panel1 != null)) {
                }
            }
        }
        
        protected virtual Label lblError {
            get {
                return this._lblError;
            }
            // A synchronized instance setter locks on the page object while assigning; the empty
            // null checks leave the assignment as its only effect.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._lblError != null)) {
                }
                this._lblError = value;
                if ((this._lblError != null)) {
                }
            }
        }
        
        /// <summary>
        /// Set on every Load to either the encoded message or the fallback text.
        /// </summary>
        protected virtual Label lbldetail {
            get {
                return this._lbldetail;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._lbldetail != null)) {
                }
                this._lbldetail = value;
                if ((this._lbldetail != null)) {
                }
            }
        }
        
        protected virtual Panel Panel2 {
            get {
                return this._Panel2;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Panel2 != null)) {
                }
                this._Panel2 = value;
                if ((this._Panel2 != null)) {
                }
            }
        }
        
        /// <summary>
        /// Backing fields for the four properties above; the getters return them unchanged.
        /// </summary>
        private System.Web.UI.WebControls.Panel _Panel2;
        
        private System.Web.UI.WebControls.Label _lbldetail;
        
        private System.Web.UI.WebControls.Panel _Panel1;
        
        private System.Web.UI.WebControls.Label _lblError;
    }
}
