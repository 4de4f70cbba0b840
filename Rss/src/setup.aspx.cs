/*
 * Page with two Labels and a Panel, each kept in a private field behind a protected virtual
 * property. The constructor hooks Init, which calls InitializeComponent, and Load, whose body is
 * empty.
 */
namespace Rss {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;

    public class setup : System.Web.UI.Page {

        private System.Web.UI.WebControls.Label _Label1;
        private System.Web.UI.WebControls.Panel _Panel1;
        private System.Web.UI.WebControls.Label _Label2;

        /// <summary>
        /// Handlers attached in the constructor are registered before the framework raises Init for
        /// this instance, so Page_Init's call to InitializeComponent happens on every request.
        /// </summary>
        public setup() {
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
        /// Each of the three properties only reads or writes its field. The null checks around the
        /// assignment have empty bodies, so assigning a control triggers nothing else, and reading
        /// before assignment returns null.
        /// </summary>
        protected virtual System.Web.UI.WebControls.Label Label1 {
            get {
                return this._Label1;
            }
            set {
                if ((this._Label1 != null)) {
                }
                this._Label1 = value;
                if ((this._Label1 != null)) {
                }
            }
        }
        
        protected virtual System.Web.UI.WebControls.Label Label2 {
            get {
                return this._Label2;
            }
            set {
                if ((this._Label2 != null)) {
                }
                this._Label2 = value;
                if ((this._Label2 != null)) {
                }
            }
        }
        
        protected virtual System.Web.UI.WebControls.Panel Panel1 {
            get {
                return this._Panel1;
            }
            set {
                if ((this._Panel1 != null)) {
                }
                this._Panel1 = value;
                if ((this._Panel1 != null)) {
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
