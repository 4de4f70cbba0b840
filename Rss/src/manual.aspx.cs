/*
 * The page's code-behind only wires the lifecycle: the constructor hooks Load and Init, Page_Init
 * calls an empty InitializeComponent, and Page_Load does nothing. Any output therefore comes from
 * the page's markup.
 */
namespace Rss {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Summary description for manual.
    /// </summary>
    public class Manual : Page {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
        }

        private void Page_Init(Object sender, EventArgs e) {
            //
            // CODEGEN: This call is required by the ASP.NET Web Form Designer.
            //
            InitializeComponent();
        }
        public Manual() {
            Load += new EventHandler(this.Page_Load);
            Init += new EventHandler(this.Page_Init);
        }
        #region Web Form Designer generated code
        private object designerPlaceholderDeclaration;
        #endregion
        /// <summary>
        /// Runs on every request, postbacks included, and changes nothing.
        /// </summary>
        private void Page_Load(Object sender, EventArgs e) {
            
            

        }
    }
}
