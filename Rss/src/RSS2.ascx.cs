/*
 * User control whose FillPage copies the given URL into its embedded RSSFetcherControl's RssUrl.
 * It has no checks or error handling of its own, so any exception from the setter reaches the
 * caller. Init runs InitializeComponent, and the Load handler has an empty body. The fetcher
 * control is held in a private field behind a protected virtual property.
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
    ///Summary description for rss2
    ///</summary>
    public class rss2 : System.Web.UI.UserControl {

        private Bellano.RssFetcher.RSSFetcherControl _RssFetcherControl1;

        /// <summary>
        /// Only Load and Init are hooked here; unlike RSS, no PreRender handler is attached.
        /// </summary>
        public rss2() {
            base.Load += new System.EventHandler(Page_Load);
            base.Init += new System.EventHandler(Page_Init);
        }
        
        private void Page_Load(object sender, System.EventArgs e) {
            
        }
        
        private void Page_Init(object sender, System.EventArgs e) {
            //CODEGEN: This method call is required by the ASP.NET Web Form Designer
            //Do not modify it using the code editor.
            InitializeComponent();
        }
        
        public void FillPage(string URL) {
            // Throws NullReferenceException if RssFetcherControl1 has not been assigned before
            // FillPage is called.
            RssFetcherControl1.RssUrl = URL;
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
        
        #region Web Form Designer generated code
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        private void InitializeComponent() {
        }

        private object designerPlaceholderDeclaration;
        #endregion
    }

}
