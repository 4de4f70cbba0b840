/*
 * User control used by the MobileRSS page. FillPage stores the given feed URL as RssUrl on its
 * embedded RSSFetcherControl, and that is the only work done here. Init runs InitializeComponent,
 * while the Load and PreRender handlers have empty bodies. The fetcher control sits in a private
 * field behind a protected virtual property.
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
    ///Summary description for MobileRSScontrol
    ///</summary>
    public class MobileRSScontrol : System.Web.UI.UserControl {

        private Bellano.RssFetcher.RSSFetcherControl _RssFetcherControl1;

        public MobileRSScontrol() {
            base.Init += new System.EventHandler(Page_Init);
            base.PreRender += new System.EventHandler(Page_PreRender);
            base.Load += new System.EventHandler(Page_Load);
        }
        
        private void Page_Init(object sender, System.EventArgs e) {
            //CODEGEN: This method call is required by the ASP.NET Web Form Designer
            //Do not modify it using the code editor.
            InitializeComponent();
        }
        
        private void Page_Load(object sender, System.EventArgs e) {
            
        }
        
        /// <summary>
        /// Called from the host page's Load, after this control's Init. The URL is passed through
        /// unchanged, so a null or empty value goes straight to the fetcher.
        /// </summary>
        public void FillPage(string URL) {
            // Throws NullReferenceException if the fetcher control was never assigned.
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
        
        private void Page_PreRender(object sender, System.EventArgs e) {}
        
        #region Web Form Designer generated code
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        private void InitializeComponent() {
        }

        private object designerPlaceholderDeclaration;
        #endregion
    }

}
