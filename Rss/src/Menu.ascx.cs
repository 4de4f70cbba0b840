/*
 * On each load, the control parses feeds.xml from the current request's physical directory and
 * shows the first attribute value of the first two Feed elements in Label1 and Label2. The
 * constructor hooks Init and Load, so Page_Init runs the empty designer initializer before
 * Page_Load calls loadcontrols. Labels 3 to 9 are exposed as properties, but nothing in this file
 * sets their text. Each label property wraps a private backing field declared at the end of the
 * class.
 */
namespace Rss {
    using System;
    using System.ComponentModel;
    using System.Web;
    using System.Web.UI;
    using System.Web.SessionState;
    using System.Web.UI.WebControls;
    using System.Web.UI.HtmlControls;
    using System.Xml;

    /// <summary>
    /// Summary description for Menu.
    /// </summary>
    public class Menu : System.Web.UI.UserControl {
        /// <summary>
        /// The getter returns the backing field as is, so it is null until something assigns the
        /// control.
        /// </summary>
        protected virtual Label Label1 {
            get {
                return this._Label1;
            }
            // Synchronized on an instance setter locks this object for the whole setter, so
            // concurrent assignments to any synchronized member of the same control run one at a
            // time; the getter takes no lock.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                // The null checks before and after the assignment run no code, so the setter's
                // only effect is storing value.
                if ((this._Label1 != null)) {
                }
                this._Label1 = value;
                if ((this._Label1 != null)) {
                }
            }
        }
        
        /// <summary>
        /// Same pattern as Label1: unlocked getter, synchronized setter that only stores the value.
        /// </summary>
        protected virtual Label Label2 {
            get {
                return this._Label2;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Label2 != null)) {
                }
                this._Label2 = value;
                if ((this._Label2 != null)) {
                }
            }
        }
        
        protected virtual Label Label3 {
            get {
                return this._Label3;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Label3 != null)) {
                }
                this._Label3 = value;
                if ((this._Label3 != null)) {
                }
            }
        }
        
        protected virtual Label Label4 {
            get {
                return this._Label4;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Label4 != null)) {
                }
                this._Label4 = value;
                if ((this._Label4 != null)) {
                }
            }
        }
        
        protected virtual Label Label5 {
            get {
                return this._Label5;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Label5 != null)) {
                }
                this._Label5 = value;
                if ((this._Label5 != null)) {
                }
            }
        }
        
        protected virtual Label Label6 {
            get {
                return this._Label6;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Label6 != null)) {
                }
                this._Label6 = value;
                if ((this._Label6 != null)) {
                }
            }
        }
        
        protected virtual Label Label7 {
            get {
                return this._Label7;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Label7 != null)) {
                }
                this._Label7 = value;
                if ((this._Label7 != null)) {
                }
            }
        }
        
        protected virtual Label Label8 {
            get {
                return this._Label8;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Label8 != null)) {
                }
                this._Label8 = value;
                if ((this._Label8 != null)) {
                }
            }
        }
        
        protected virtual Label Label9 {
            get {
                return this._Label9;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                if ((this._Label9 != null)) {
                }
                this._Label9 = value;
                if ((this._Label9 != null)) {
                }
            }
        }

        /// <summary>
        /// Holds no statements, so Page_Init calling it has no effect on the control.
        /// </summary>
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
        /// ASP.NET raises Init before Load whatever the subscription order, so Page_Init always
        /// runs before Page_Load.
        /// </summary>
        public Menu() {
            Init += new EventHandler(this.Page_Init);
            Load += new EventHandler(this.Page_Load);
        }
        #region Web Form Designer generated code
        private object designerPlaceholderDeclaration;
        #endregion
        /// <summary>
        /// Runs on every request, postbacks included, so feeds.xml is read again each time and any
        /// exception from loadcontrols fails the request.
        /// </summary>
        private void Page_Load(Object sender, EventArgs e) {
            // Put user code to initialize the page here
            loadcontrols();
        }

        /// <summary>
        /// Reads the XML fresh on each call and sets only Label1 and Label2, each to the first
        /// attribute of its Feed element.
        /// </summary>
        private void loadcontrols()
        {
            // The whole file is parsed into memory before any node is selected.
            XmlDocument xdocFeeds = new XmlDocument();
            // The backslash is concatenated by hand, so a directory P becomes P\feeds.xml; if the
            // file is missing or malformed, Load throws and the page fails.
            xdocFeeds.Load(Server.MapPath("")+"\\feeds.xml");

            // Selects the root element "Feeds", as FeedEdit writes it; if absent, SelectSingleNode
            // returns null and the next line throws NullReferenceException.
            XmlNode xnodeFeeds = xdocFeeds.SelectSingleNode("Feeds");
            // A relative name selects only direct children of Feeds named Feed; deeper Feed
            // elements are not counted.
            XmlNodeList xnlistFeeds = xnodeFeeds.SelectNodes("Feed");

            // Needs at least one Feed element with at least one attribute; the attribute's
            // position, not its name, decides which value is shown.
            Label1.Text = xnlistFeeds[0].Attributes[0].Value;

            // With fewer than two Feed elements the indexer returns null and this line throws, so
            // feeds.xml must list at least two feeds.
            Label2.Text = xnlistFeeds[1].Attributes[0].Value;
        }
        
        /// <summary>
        /// Backing fields for the Label properties; their declaration order has no effect.
        /// </summary>
        private System.Web.UI.WebControls.Label _Label8;
        
        private System.Web.UI.WebControls.Label _Label7;
        
        private System.Web.UI.WebControls.Label _Label6;
        
        private System.Web.UI.WebControls.Label _Label5;
        
        private System.Web.UI.WebControls.Label _Label4;
        
        private System.Web.UI.WebControls.Label _Label1;
        
        private System.Web.UI.WebControls.Label _Label9;
        
        private System.Web.UI.WebControls.Label _Label3;
        
        private System.Web.UI.WebControls.Label _Label2;
    }
}
