/*
 * Renders an RSS feed through optional header, item, alternating-item and footer templates.
 * CreateChildControls looks in application state under "rss_feed_" plus the URL for an
 * RSSFetcherFeed, creating and storing one if absent, so every control instance using that URL
 * shares one fetcher. It copies the fetcher's RssFeed into FeedStruct, which the header and footer
 * containers read back, then adds one container per item. Render calls DataBind, and the
 * OnDataBinding override builds the children first, so bindings run against the freshly built
 * containers.
 */
using System;
using System.ComponentModel;
using System.Web.UI;
using System.Collections;
using System.Web;
namespace Bellano.RssFetcher
{
    [ToolboxData("<{0}:RssFetcherControl runat=server></{0}:RssFetcherControl>"), ParseChildren(true)]
    public class RSSFetcherControl : System.Web.UI.Control, INamingContainer
    {
        /// <summary>
        /// True from OnInit until OnLoad runs; while it is still set, Render writes a grey
        /// placeholder box and never touches the feed.
        /// </summary>
        private bool _in_design_mode = false;
        /// <summary>
        /// Captured in OnLoad and null before that, which is why both setters check it;
        /// CreateChildControls dereferences it directly, so it must not run before the load phase.
        /// </summary>
        private HttpApplicationState _application = null;
        private RSSFetcherFeed _rss_fetch = null;
        /// <summary>
        /// Handed to RSSFetcherFeed only when a new fetcher is constructed; its unit is defined by
        /// that class.
        /// </summary>
        private double _rss_fetch_interval = 1f;

        private ITemplate headerTemplate = null;
        private ITemplate itemTemplate = null;
        private ITemplate alternatingItemTemplate = null;
        private ITemplate footerTemplate = null;

        /// <summary>
        /// Each of these four holds only the last container of its kind created; the full set of
        /// containers lives in Controls.
        /// </summary>
        private Control headerContainer = null;
        private Control itemContainer = null;
        private Control alternatingItemContainer = null;
        private Control footerContainer = null;

        /// <summary>
        /// Filled in CreateChildControls from the fetcher; until then FeedStruct returns its
        /// default value.
        /// </summary>
        private RssFeedStruct _feed_struct;
        private string _rss_url = null;

        /// <summary>
        /// With a null RssUrl nothing is written at all, not even the header or footer.
        /// </summary>
        protected override void Render(HtmlTextWriter output)
        {
            if (_in_design_mode)
            {

                output.Write(@"<div style=""background-color:#CCCCCC;border:1px solid #666666;color:#666666;padding:5px;font-size:8px;font-family:arial;""><b>RSS Feed Display</b><br>" + @"'" + this.ID + @"' for <i>" + this.RssUrl + "</i></div>");
                return;
            }
            if (this.RssUrl != null)
            {
                this.DataBind();
                base.Render(output);

            }
        }


        protected override void OnInit(EventArgs e)
        {
            // Stays set until OnLoad clears it.
            _in_design_mode = true;
            base.OnInit(e);
        }

        protected override void OnLoad(EventArgs e)
        {
            _in_design_mode = false;
            // Application state outlives the request, which is what lets fetchers be cached and
            // shared between requests.
            _application = Page.Application;
            base.OnLoad(e);
        }

        protected override void OnDataBinding(EventArgs e)
        {
            // DataBind may be the first thing to touch the children; building them here ensures
            // the containers exist before their binding expressions are evaluated.
            this.EnsureChildControls();
            base.OnDataBinding(e);
        }

        /// <summary>
        /// TemplateContainer tells the page parser that Container inside this template is a
        /// HeaderContainer; the other three templates follow the same pattern.
        /// </summary>
        [
        TemplateContainer(typeof(HeaderContainer)),
        Browsable(false)
        ]
        public ITemplate HeaderTemplate
        {
            get
            {
                return headerTemplate;
            }
            set
            {
                headerTemplate = value;
            }
        }

        [
        TemplateContainer(typeof(ItemContainer)),
        Browsable(false)
        ]
        public ITemplate ItemTemplate
        {
            get
            {
                return itemTemplate;
            }
            set
            {
                itemTemplate = value;
            }
        }

        [
        TemplateContainer(typeof(AlternatingItemContainer)),
        Browsable(false)
        ]
        public ITemplate AlternatingItemTemplate
        {
            get
            {
                return alternatingItemTemplate;
            }
            set
            {
                alternatingItemTemplate = value;
            }
        }

        [
        TemplateContainer(typeof(FooterContainer)),
        Browsable(false)
        ]
        public ITemplate FooterTemplate
        {
            get
            {
                return footerTemplate;
            }
            set
            {
                footerTemplate = value;
            }
        }

        [
        Browsable(false)
        ]
        public RssFeedStruct FeedStruct
        {
            get
            {
                return this._feed_struct;
            }
        }

        [
        Category("RSS Info"),
        DefaultValue("")
        ]
        public string RssUrl
        {
            get
            {
                return this._rss_url;
            }
            set
            {
                // RssUrl still returns the old URL at this point, so this evicts the fetcher
                // cached for the previous address; before OnLoad nothing is evicted.
                if (this._application != null)
                    if (this._application["rss_feed_" + RssUrl] != null)
                    {
                        this._application.Remove("rss_feed_" + RssUrl);
                    }
                this._rss_url = value;
            }
        }

        [
        Category("RSS Info"),
        DefaultValue(1)
        ]
        public double RssFetchInterval
        {
            get
            {
                return this._rss_fetch_interval;
            }
            set
            {
                // Evicting the fetcher for the current URL makes the next CreateChildControls
                // construct a new one, since the interval is passed to a fetcher only at
                // construction.
                if (this._application != null)
                    if (this._application["rss_feed_" + RssUrl] != null)
                    {
                        this._application.Remove("rss_feed_" + RssUrl);
                    }
                this._rss_fetch_interval = value;
            }
        }

        protected override void CreateChildControls()
        {
            // On a miss a fetcher is built with the current interval and stored for later
            // requests; on a hit the existing fetcher is reused along with the interval it was
            // created with.
            if (this._application["rss_feed_" + this.RssUrl] == null)
            {
                this._rss_fetch = new RSSFetcherFeed(this.RssUrl, this.RssFetchInterval);
                this._application["rss_feed_" + this.RssUrl] = this._rss_fetch;
            }
            else
            {
                this._rss_fetch = (RSSFetcherFeed)this._application["rss_feed_" + this.RssUrl];
            }
            // Header and footer containers read this field later through FeedStruct rather than
            // holding their own copy.
            this._feed_struct = this._rss_fetch.RssFeed;
            if (this.HeaderTemplate != null)
            {
                // The header is added first so it renders before all items; Controls render in the
                // order they were added.
                this.headerContainer = new HeaderContainer(this);
                this.HeaderTemplate.InstantiateIn(this.headerContainer);
                this.Controls.Add(this.headerContainer);
            }
            // The three item branches are mutually exclusive (item only, alternating only, both);
            // with neither template no item controls are created.
            if (this.ItemTemplate != null && this.AlternatingItemTemplate == null)
            {
                IEnumerator feed_items = this.FeedStruct.items.GetEnumerator();
                while (feed_items.MoveNext())    
                {
                RssItemStruct item = (RssItemStruct)feed_items.Current;
                    this.itemContainer = new ItemContainer(item);
                    this.itemTemplate.InstantiateIn(this.itemContainer);
                    this.Controls.Add(this.itemContainer);
                }
            }
            // With only an alternating template, every item is rendered with it.
            if (this.AlternatingItemTemplate != null && this.ItemTemplate == null)
            {
                IEnumerator feed_items = this.FeedStruct.items.GetEnumerator();
                while (feed_items.MoveNext())
                {
                    RssItemStruct item = (RssItemStruct)feed_items.Current;
                    this.alternatingItemContainer = new AlternatingItemContainer(item);
                    this.alternatingItemTemplate.InstantiateIn(this.alternatingItemContainer);
                    this.Controls.Add(this.alternatingItemContainer);
                }
            }
            if (this.AlternatingItemTemplate != null && this.ItemTemplate != null)
            {
                IEnumerator feed_items = this.FeedStruct.items.GetEnumerator();
                // Counting starts at 1, so for items A, B, C: i=1 puts A in ItemTemplate, i=2 puts
                // B in AlternatingItemTemplate, i=3 puts C in ItemTemplate.
                int i = 0;

                while (feed_items.MoveNext())
                {
                    i++;
                    if ((i % 2 == 0))
                    {
                        RssItemStruct item = (RssItemStruct)feed_items.Current;
                        this.alternatingItemContainer = new AlternatingItemContainer(item);
                        this.alternatingItemTemplate.InstantiateIn(this.alternatingItemContainer);
                        this.Controls.Add(this.alternatingItemContainer);
                    }
                    else
                    {
                        RssItemStruct item = (RssItemStruct)feed_items.Current;
                        this.itemContainer = new ItemContainer(item);
                        this.itemTemplate.InstantiateIn(this.itemContainer);
                        this.Controls.Add(this.itemContainer);
                    }
                }
            }
            // Added last, so the footer renders after every item.
            if (this.FooterTemplate != null)
            {
                this.footerContainer = new FooterContainer(this);
                this.FooterTemplate.InstantiateIn(this.footerContainer);
                this.Controls.Add(this.footerContainer);
            }
        }
    }
}
