namespace Rss {
    using System;
    using System.ComponentModel;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.HtmlControls;

    /// <summary>
    /// Summary description for Header.
    /// </summary>
    public class Header : System.Web.UI.UserControl {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
        }

        private void Page_Init(Object sender, EventArgs e) {
            //
            // CODEGEN: This call is required by the ASP.NET Web Form Designer.
            //
            InitializeComponent();
        }

        /// <summary>
        /// Handlers are attached in the constructor so they exist before the control's Init event
        /// fires.
        /// </summary>
        public Header() {
            Load += new EventHandler(this.Page_Load);
            Init += new EventHandler(this.Page_Init);
        }
        #region Web Form Designer generated code
        private object designerPlaceholderDeclaration;
        #endregion

        /// <summary>
        /// Nothing to initialize; the control renders only its markup.
        /// </summary>
        private void Page_Load(Object sender, EventArgs e) {
            // Put user code to initialize the page here
        }
    }
}
