/*
 * Page that shows one item from an RSS feed, chosen by the feed and item query-string values. Load
 * either redirects links that point at rsspage.aspx straight back there, or loads the feed and
 * finds the item whose link text equals item. It then fills lTitle and lOutput with the
 * HTML-encoded title and body. It also writes button markup into ltButton and, when a recognised
 * enclosure is found, into lbButton2. Init runs InitializeComponent before Load.
 */
namespace Rss {
    using System;
    using System.Xml;
    using System.Diagnostics;
    using System.Collections;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using Microsoft.VisualBasic;

    public class ViewItem : System.Web.UI.Page {

        private System.Web.UI.WebControls.Literal _ltButton;
        private System.Web.UI.WebControls.Literal _lOutput;
        private System.Web.UI.WebControls.Literal _lbButton2;
        private System.Web.UI.WebControls.Literal _lTitle;

        public ViewItem() {
            base.Init += new System.EventHandler(Page_Init);
            base.Load += new System.EventHandler(Page_Load);
        }
        
        protected virtual System.Web.UI.WebControls.Literal ltButton {
            get {
                return this._ltButton;
            }
            set {
                if ((this._ltButton != null)) {
                }
                this._ltButton = value;
                if ((this._ltButton != null)) {
                }
            }
        }
        
        protected virtual System.Web.UI.WebControls.Literal lOutput {
            get {
                return this._lOutput;
            }
            set {
                if ((this._lOutput != null)) {
                }
                this._lOutput = value;
                if ((this._lOutput != null)) {
                }
            }
        }

        protected virtual System.Web.UI.WebControls.Literal lbButton2 {
            get {
                return this._lbButton2;
            }
            set {
                if ((this._lbButton2 != null)) {
                }
                this._lbButton2 = value;
                if ((this._lbButton2 != null)) {
                }
            }
        }
        
        protected virtual System.Web.UI.WebControls.Literal lTitle {
            get {
                return this._lTitle;
            }
            set {
                if ((this._lTitle != null)) {
                }
                this._lTitle = value;
                if ((this._lTitle != null)) {
                }
            }
        }
        
        private void Page_Init(object sender, System.EventArgs e) {
            //CODEGEN: This method call is required by the ASP.NET Web Form Designer
            //Do not modify it using the code editor.
            InitializeComponent();
        }
        
        private void Page_Load(object sender, System.EventArgs e) {
            // Both values are null when absent. A missing item throws on the Replace below, and a
            // missing feed throws in the Uri constructor.
            string feed = Request.QueryString["feed"];
            string item = Request.QueryString["item"];
            // Each "[" becomes "#" before any matching, so "page.htm[top" becomes "page.htm#top"
            // and that is the link compared against the feed.
            item = item.Replace("[", "#");
            if ((item.IndexOf("rsspage.aspx?") > 0)) {
                string query = Strings.Mid(item, (item.IndexOf("rsspage.aspx?") + 14));
                Response.Redirect(("rsspage.aspx?" + query));
            }
            else {
                // A relative or malformed value makes the Uri constructor throw. Schemes other
                // than http and https, such as file, are refused with ArgumentException before
                // anything is loaded.
                if (((new Uri(feed).Scheme != Uri.UriSchemeHttp) && (new Uri(feed).Scheme != Uri.UriSchemeHttps))) {
                    throw new ArgumentException(("Only http and https feeds can be read: " + feed));
                }
                System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
                // With no resolver, external DTDs and entities named inside the feed are not
                // fetched while parsing.
                doc.XmlResolver = null;
                doc.Load(feed);
                System.Xml.XmlElement rss = ((System.Xml.XmlElement)(doc.SelectSingleNode("rss")));
                // Builds an XPath 1.0 string literal, which has no escape character. Without an
                // apostrophe, item is wrapped as 'x'. Otherwise each apostrophe is split out, so
                // it's becomes concat('it',"'",'s').
                string linkLiteral = (item.IndexOf("'") < 0) ? ("'" + item + "'") : ("concat('" + item.Replace("'", "',\"'\",'") + "')");
                // rss.FirstChild is taken as the element holding the items, and the first item
                // whose link text equals item is chosen. If the root is not rss, or no item
                // matches, a null is dereferenced and NullReferenceException propagates.
                System.Xml.XmlElement itemNode = ((System.Xml.XmlElement)(rss.FirstChild.SelectSingleNode(("item[link=" + (linkLiteral + "]")))));
                System.Collections.IEnumerator children = null;
                try {
                    // Walks the item's direct children and stops at the first whose qualified name
                    // is exactly content:encoded, with a case-sensitive comparison. Its text is
                    // HTML-encoded, so markup shows as text.
                    for (children = itemNode.GetEnumerator(); children.MoveNext(); ) {
                        System.Xml.XmlNode child;
                        child = ((System.Xml.XmlNode)(children.Current));
                        if ((Strings.StrComp(child.Name, "content:encoded", CompareMethod.Binary) == 0)) {
                            lOutput.Text = HttpUtility.HtmlEncode(child.InnerText);
                            break;
                        }
                    }
                }
                finally {
                    if ((children is IDisposable)) {
                        ((IDisposable)(children)).Dispose();
                    }
                }
                // Literal.Text reads as empty when nothing was set, so an item without
                // content:encoded, or with an empty one, falls back to description. A missing
                // description leaves the output empty instead of throwing.
                if ((Strings.StrComp(lOutput.Text, "", CompareMethod.Binary) == 0)) {
                    lOutput.Text = HttpUtility.HtmlEncode(itemNode.SelectSingleNode("description")?.InnerText);
                }
                lTitle.Text = HttpUtility.HtmlEncode(itemNode.SelectSingleNode("title").InnerText);
                // The item link goes into the id attribute, attribute-encoded so that quotes and
                // ampersands in it cannot end the attribute.
                ltButton.Text = (("<BR><span class=button1 id=\"" + (HttpUtility.HtmlAttributeEncode(item) + "\" MCFocusable=\'true\'>View Page in IE</span>")));
                try {
                    string ext = Strings.Mid(itemNode.SelectSingleNode("enclosure").Attributes.Item(0).InnerXml, (Strings.Len(itemNode.SelectSingleNode("enclosure").Attributes.Item(0).InnerXml) - 3));
                    string enclosureUrl = HttpUtility.HtmlAttributeEncode(itemNode.SelectSingleNode("enclosure").Attributes.Item(0).Value);
                    // Only exact spellings match. .mp3, .wma, .MP3 and .WMA give an AUD-prefixed
                    // audio button, and .WMV and .wmv give a VID-prefixed video button. Mixed case
                    // such as .Mp3 falls through to Unknown Enclosure.
                    if ((Strings.StrComp(ext, ".mp3", CompareMethod.Binary) == 0)) {
                        lbButton2.Text = ("<BR><span class=button1 id=\"AUD" + (enclosureUrl + "\" MCFocusable=\'true\'>Play Podcast</span>"));
                    }
                    else {
                        if ((Strings.StrComp(ext, ".wma", CompareMethod.Binary) == 0)) {
                            lbButton2.Text = ("<BR><span class=button1 id=\"AUD" + (enclosureUrl + "\" MCFocusable=\'true\'>Play Podcast</span>"));
                        }
                        else {
                            if ((Strings.StrComp(ext, ".MP3", CompareMethod.Binary) == 0)) {
                                lbButton2.Text = ("<BR><span class=button1 id=\"AUD" + (enclosureUrl + "\" MCFocusable=\'true\'>Play Podcast</span>"));
                            }
                            else {
                                if ((Strings.StrComp(ext, ".WMA", CompareMethod.Binary) == 0)) {
                                    lbButton2.Text = ("<BR><span class=button1 id=\"AUD" + (enclosureUrl + "\" MCFocusable=\'true\'>Play Podcast</span>"));
                                }
                                else {
                                    if ((Strings.StrComp(ext, ".WMV", CompareMethod.Binary) == 0)) {
                                        lbButton2.Text = ("<BR><span class=button1 id=\"VID" + (enclosureUrl + "\" MCFocusable=\'true\'>Play Video</span>"));
                                    }
                                    else {
                                        if ((Strings.StrComp(ext, ".wmv", CompareMethod.Binary) == 0)) {
                                            lbButton2.Text = ("<BR><span class=button1 id=\"VID" + (enclosureUrl + "\" MCFocusable=\'true\'>Play Video</span>"));
                                        }
                                        else {
                                            lbButton2.Text = "<BR>Unknown Enclosure";
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
                catch (Exception) {
                    //continue pointless if no enclosure available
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
