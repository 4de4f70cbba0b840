/*
 * The entry page checks that menu.xml under /rss loads as XML, then sends the browser to
 * menu.aspx. If loading fails for any reason, Server.Transfer hands the request to nomenu.aspx and
 * ends it, so the redirect is not reached. Label1 and Panel1 are exposed as properties, but this
 * code never reads or sets them.
 */
namespace Rss {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Summary description for _default.
    /// </summary>
    public class _default : Page {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
        }

        private void Page_Init(Object sender, EventArgs e) {
            //
            // CODEGEN: This call is required by the ASP.NET Web Form Designer.
            //
            InitializeComponent();
        }
        public _default() {
            Init += new EventHandler(this.Page_Init);
            Load += new EventHandler(this.Page_Load);
        }
        #region Web Form Designer generated code
        private object designerPlaceholderDeclaration;
        #endregion
        private void Page_Load(Object sender, EventArgs e) {
            // The check must come first: a failed load transfers away before the redirect line
            // runs.
            CheckMenuFeedExist();
            
            // Response.Redirect(string) sends a redirect and ends the response, so nothing after
            // it executes.
            Response.Redirect("menu.aspx");
            
        }
        
        /// <summary>
        /// The document is loaded only to test it and then discarded; a missing file, bad XML or an
        /// access error all lead to the same transfer.
        /// </summary>
        private void CheckMenuFeedExist() {
            try {
                System.Xml.XmlDocument xd = new System.Xml.XmlDocument();
                // A leading slash maps from the site root, so the path does not depend on this
                // page's folder, unlike the relative MapPath used by Menu.
                xd.Load(Server.MapPath("/rss/menu.xml"));
            } catch(Exception ex) {
                // Transfer ends the current response by throwing ThreadAbortException after
                // nomenu.aspx runs, which stops Page_Load here.
                Server.Transfer("nomenu.aspx");
            }
        }
        /// <summary>
        /// Unlocked getter and synchronized setter that only stores the value, as in Panel1 below.
        /// </summary>
        protected virtual Label Label1 {
            get {
                return this._Label1;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Label1 != null)) {
                }
                this._Label1 = value;
                if ((this._Label1 != null)) {
                }
            }
        }
        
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
        
        private System.Web.UI.WebControls.Label _Label1;
        
        private System.Web.UI.WebControls.Panel _Panel1;
    }
}
