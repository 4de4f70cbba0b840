/*
 * User control that points an embedded RSSFetcherControl at a feed URL, which its host page
 * supplies through FillPage. A URL containing "menu.xml" also gets a fetch interval of 2. Any
 * exception while setting these values sends the browser to error.aspx with the URL in the
 * message. The public tMode field is set to "plain" in the constructor, and the Load and PreRender
 * handlers have empty bodies.
 */
namespace Rss {
    using System;
    using System.ComponentModel;
    using System.Web;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using Bellano.RssFetcher;

    /// <summary>
    ///Summary description for RSS
    ///</summary>
    public class RSS : System.Web.UI.UserControl {

        private Bellano.RssFetcher.RSSFetcherControl _RssFetcherControl1;

        public string tMode;

        public RSS() {
            base.Init += new System.EventHandler(Page_Init);
            base.PreRender += new System.EventHandler(Page_PreRender);
            base.Load += new System.EventHandler(Page_Load);
            tMode = "plain";
        }
        
        private void Page_Load(object sender, System.EventArgs e) {
            
        }
        
        private void Page_Init(object sender, System.EventArgs e) {
            //CODEGEN: This method call is required by the ASP.NET Web Form Designer
            //Do not modify it using the code editor.
            InitializeComponent();
        }
        
        public void FillPage(string URL) {
            try {
                RssFetcherControl1.RssUrl = URL;
                // IndexOf > 0 needs "menu.xml" after the first character: "/rss/menu.xml" gives 5
                // and sets the interval. A null URL throws here at the latest and takes the catch
                // path.
                if ((URL.IndexOf("menu.xml") > 0)) {
                    RssFetcherControl1.RssFetchInterval = 2;
                }
            }
            catch (Exception) {
                // The whole message is URL-encoded, so the feed URL and the newline survive as one
                // msg query value.
                Response.Redirect(("error.aspx?msg=" + HttpUtility.UrlEncode(("There is a error with the sites RSS feed:" + (URL + (Environment.NewLine + "Please press Back"))))));
            }
        }

        protected virtual Bellano.RssFetcher.RSSFetcherControl RssFetcherControl1 {
            get {
                return this._RssFetcherControl1;
            }
            set {
                if ((this._RssFetcherControl1 != null)) {
                }
                this._RssFetcherControl1 = value;
                if ((this._RssFetcherControl1 != null)) {
                }
            }
        }
        
        private void Page_PreRender(object sender, System.EventArgs e) {
            
        }
        
        #region Web Form Designer generated code
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        private void InitializeComponent() {
        }

        private object designerPlaceholderDeclaration;
        #endregion
    }

}
