/*
 * Page that shows a feed through an RSS user control or hands it to the mobile view. With mode
 * exactly "mobile", it redirects to mobilerss.aspx with the feed value URL-encoded. Otherwise it
 * passes the raw feed value to rss1.FillPage and sends any exception to error.aspx with a fixed
 * message. The RSS control and a Label are kept in private fields behind protected virtual
 * properties.
 */
namespace Rss {
    using System;
    using System.Diagnostics;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using Microsoft.VisualBasic;

    public class _rsspage : System.Web.UI.Page {

        private RSS _rss1;
        private System.Web.UI.WebControls.Label _Label1;

        public _rsspage() {
            base.Init += new System.EventHandler(Page_Init);
            base.Load += new System.EventHandler(Page_Load);
        }
        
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
        
        protected virtual System.Web.UI.WebControls.Label Label1 {
            get {
                return this._Label1;
            }
            set {
                if ((this._Label1 != null)) {
                }
                this._Label1 = value;
                if ((this._Label1 != null)) {
                }
            }
        }
        
        private void Page_Init(object sender, System.EventArgs e) {
            //CODEGEN: This method call is required by the ASP.NET Web Form Designer
            //Do not modify it using the code editor.
            InitializeComponent();
        }
        
        private void Page_Load(object sender, System.EventArgs e) {
            // Binary comparison is case-sensitive and a missing mode compares as empty, so only
            // lower-case "mobile" switches views.
            if ((Strings.StrComp(Request.QueryString["mode"], "mobile", CompareMethod.Binary) == 0)) {
                // Encoding keeps characters such as & and ? in the feed URL inside the single feed
                // value of the new query string.
                Response.Redirect(("mobilerss.aspx?feed=" + HttpUtility.UrlEncode(Request.QueryString["feed"])));
            }
            else {
                // This value is read only in this branch, and a null value is passed on to
                // FillPage unchanged.
                string feed = Request.QueryString["feed"];
                try {
                    rss1.FillPage(feed);
                }
                catch (Exception) {
                    Response.Redirect("error.aspx?msg=Sorry there is an error in the pages XML feed, please press back");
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
