namespace Rss {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;

    /// <summary>
    ///Summary description for RegApp
    ///</summary>
    public class RegApp : System.Web.UI.Page {

        public RegApp() {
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
        
        #region Web Form Designer generated code
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        private void InitializeComponent() {
        }

        private object designerPlaceholderDeclaration;
        #endregion
    }

}
