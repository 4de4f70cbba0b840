/*
 * Page that shows one RSS feed through a MobileRSScontrol child. On Load it reads the feed
 * query-string value and hands it to the control's FillPage, which stores it as the fetcher
 * control's RssUrl. Init runs before that and calls InitializeComponent. The control and a Panel
 * are reached through protected virtual properties over private fields.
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
    ///Summary description for MobileRSS
    ///</summary>
    public class MobileRSS : System.Web.UI.Page {

        private MobileRSScontrol _mobilersscontrol1;
        private System.Web.UI.WebControls.Panel _Panel1;

        public MobileRSS() {
            base.Init += new System.EventHandler(Page_Init);
            base.Load += new System.EventHandler(Page_Load);
        }
        
        private void Page_Init(object sender, System.EventArgs e) {
            //CODEGEN: This method call is required by the ASP.NET Web Form Designer
            //Do not modify it using the code editor.
            InitializeComponent();
        }
        
        private void Page_Load(object sender, System.EventArgs e) {
            // QueryString returns null when feed is absent. The value is passed on as is, with no
            // check or encoding here.
            string feed = Request.QueryString["feed"];
            // mobilersscontrol1 must already be set when Load runs, or this line throws
            // NullReferenceException.
            mobilersscontrol1.FillPage(feed);
        }
        
        protected virtual MobileRSScontrol mobilersscontrol1 {
            get {
                return this._mobilersscontrol1;
            }
            set {
                if ((this._mobilersscontrol1 != null)) {
                }
                this._mobilersscontrol1 = value;
                if ((this._mobilersscontrol1 != null)) {
                }
            }
        }
        
        protected virtual System.Web.UI.WebControls.Panel Panel1 {
            get {
                return this._Panel1;
            }
            set {
                if ((this._Panel1 != null)) {
                }
                this._Panel1 = value;
                if ((this._Panel1 != null)) {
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
