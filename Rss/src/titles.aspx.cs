/*
 * Page that takes a feed URL from the query string and refuses any scheme other than http or
 * https. It loads the feed into an XmlDocument with no resolver, then takes the document's third
 * top-level node as an XmlElement. The ltData Literal is kept in a private field behind a
 * protected virtual property.
 */
namespace Rss {
    using System;
    using System.Diagnostics;
    using System.Xml;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.HtmlControls;

    public class Titles : System.Web.UI.Page {

        private System.Web.UI.WebControls.Literal _ltData;

        public Titles() {
            base.Init += new System.EventHandler(Page_Init);
            base.Load += new System.EventHandler(Page_Load);
        }
        
        protected virtual System.Web.UI.WebControls.Literal ltData {
            get {
                return this._ltData;
            }
            set {
                if ((this._ltData != null)) {
                }
                this._ltData = value;
                if ((this._ltData != null)) {
                }
            }
        }
        
        private void Page_Init(object sender, System.EventArgs e) {
            //CODEGEN: This method call is required by the ASP.NET Web Form Designer
            //Do not modify it using the code editor.
            InitializeComponent();
        }
        
        private void Page_Load(object sender, System.EventArgs e) {
            string feed = Request.QueryString["feed"];
            // A missing feed makes the Uri constructor throw, as does a relative or malformed one.
            // Other schemes get ArgumentException.
            if (((new Uri(feed).Scheme != Uri.UriSchemeHttp) && (new Uri(feed).Scheme != Uri.UriSchemeHttps))) {
                throw new ArgumentException(("Only http and https feeds can be read: " + feed));
            }
            System.Xml.XmlDocument myXmlDocument = new System.Xml.XmlDocument();
            myXmlDocument.XmlResolver = null;
            myXmlDocument.Load(feed);
            // ChildNodes also counts the XML declaration, comments and other top-level nodes, so
            // index 2 is the third of these. If that node is not an element the cast throws
            // InvalidCastException, and with fewer than three nodes the result is null.
            System.Xml.XmlElement item = ((System.Xml.XmlElement)(myXmlDocument.ChildNodes[2]));
        }
        
        #region Web Form Designer generated code
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        private void InitializeComponent() {
        }

        private object designerPlaceholderDeclaration;
        #endregion
    }

}
