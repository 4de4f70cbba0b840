/*
 * Page that turns a numeric feed id into a redirect. It writes a short waiting message and
 * padding, then reads feeds.xml from the page's folder. It picks the id-th Feed element under
 * Feeds and redirects to rsspage.aspx with that element's text as the feed value. The lblwait
 * Label is kept in a private field behind a protected virtual property.
 */
namespace Rss {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Xml;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;

    /// <summary>
    ///Summary description for redirect
    ///</summary>
    public class redirect : System.Web.UI.Page {

        private System.Web.UI.WebControls.Label _lblwait;

        public redirect() {
            base.Init += new System.EventHandler(Page_Init);
            base.Load += new System.EventHandler(Page_Load);
        }
        
        private void Page_Init(object sender, System.EventArgs e) {
            //CODEGEN: This method call is required by the ASP.NET Web Form Designer
            //Do not modify it using the code editor.
            InitializeComponent();
        }
        
        private void Page_Load(object sender, System.EventArgs e) {
            Response.Write("<P></P><BR><h1>Downloading Feed</h1>..................................");
            Response.Write(Strings.Space(256));
            // Conversions.ToLong turns a string such as "2" into 2 and throws for non-numeric
            // text.
            long id = Conversions.ToLong(Request.QueryString["id"]);
            XmlDocument myXmlDocument = new XmlDocument();
            myXmlDocument.Load((Server.MapPath("") + "\\feeds.xml"));
            XmlNodeList treenodes = myXmlDocument.SelectNodes("Feeds/Feed");
            // id is 1-based, so id 1 selects the first Feed. checked makes an id too large for int
            // throw OverflowException. An id outside the list yields a null node, and InnerText
            // then throws NullReferenceException.
            string newurl = treenodes[checked((int)((id - 1)))].InnerText;
            // The node text is appended to the query string as it stands, without URL encoding.
            Response.Redirect(("rsspage.aspx?feed=" + newurl));
        }
        
        protected virtual System.Web.UI.WebControls.Label lblwait {
            get {
                return this._lblwait;
            }
            set {
                if ((this._lblwait != null)) {
                }
                this._lblwait = value;
                if ((this._lblwait != null)) {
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
