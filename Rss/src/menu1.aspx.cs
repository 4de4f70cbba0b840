/*
 * On load, the page writes the HTML-encoded referring URL, if any, into the response. It then
 * redirects to rsspage.aspx, passing as the feed parameter a menu.xml URL built from this server's
 * machine name and a fixed port.
 */
namespace Rss {
    using System;
    using System.Resources;
    using System.Web;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using RssFetcher;

    /// <summary>
    /// Summary description for menu1.
    /// </summary>
    public class menu1 : Page {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
        }

        private void Page_Init(Object sender, EventArgs e) {
            //
            // CODEGEN: This call is required by the ASP.NET Web Form Designer.
            //
            InitializeComponent();
        }
        public menu1() {
            Load += new EventHandler(this.Page_Load);
            Init += new EventHandler(this.Page_Init);
        }
        #region Web Form Designer generated code
        private object designerPlaceholderDeclaration;
        #endregion
        private void Page_Load(Object sender, EventArgs e) {
            // UrlReferrer is null when the request has no Referer header, so the write is skipped
            // then.
            if (Request.UrlReferrer != null) {
                // HtmlEncode turns markup characters in the referrer into entities before they are
                // written.
                Response.Write(Server.HtmlEncode(Request.UrlReferrer.ToString()));
            }

            String strfeed = "http://" + Server.MachineName + ":39990/rss/menu.xml";
            // The URL is appended as is after feed=, and the redirect ends the response.
            Response.Redirect("rsspage.aspx?feed=" + strfeed);

        }
    }
}
