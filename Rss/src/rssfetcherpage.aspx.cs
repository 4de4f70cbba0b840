/*
 * Page holding an RSSFetcherControl in a private field behind a protected virtual property. The
 * constructor hooks Init, which calls InitializeComponent, and Load, whose body is empty. Unlike
 * RSS and rss2, nothing here sets RssUrl or any other fetcher property.
 */
namespace Rss {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using Bellano.RssFetcher;

    public class RssFetcherPage : System.Web.UI.Page {

        private Bellano.RssFetcher.RSSFetcherControl _RssFetcherControl1;

        public RssFetcherPage() {
            base.Init += new System.EventHandler(Page_Init);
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
        /// The getter returns whatever was last stored, which is null until assigned. The empty
        /// null checks in the setter add no side effect.
        /// </summary>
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
