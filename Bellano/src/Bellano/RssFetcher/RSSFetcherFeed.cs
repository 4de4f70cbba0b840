/*
 * Downloads an RSS feed over HTTP or HTTPS and parses its channel and at most three items into the
 * RssFeedStruct and RssItemStruct value types. It then refetches on a System.Timers.Timer. The
 * constructor checks its arguments, fetches once on the calling thread, and enables the timer,
 * whose Elapsed handler is FetchRSS itself. FetchRSS stops the timer while it works and starts it
 * again on success, and also on failure of a timed call. Each item description is built as HTML:
 * the encoded description behind a Read button whose id carries the item and feed as a query.
 */
using System;
using System.Xml;
using System.IO;
using System.Net;
using System.Web;
namespace Bellano.RssFetcher
{
    /// <summary>
    /// Channel snapshot. items holds boxed RssItemStruct values, so readers must cast each element
    /// back.
    /// </summary>
    public struct RssFeedStruct
    {
        public string title;
        public string link;
        public string description;
        public DateTime last_fetch;
        public System.Collections.ArrayList items;
    }

    /// <summary>
    /// title, link, pubdate and tag fall back to placeholder text when their element is missing,
    /// and enc is empty without an enclosure. FetchRSS builds description and PlainDesc rather than
    /// copying them from the feed.
    /// </summary>
    public struct RssItemStruct
    {
        public string title;
        public string link;
        public string description;
        public string PlainDesc;
        public string enc;
        public string pubdate;
        public string tag;
    }

    public class RSSFetcherFeed
    {
        private System.Timers.Timer _timer = null;
        private string _rss_url = null;
        private RssFeedStruct _rss_feed;
        /// <summary>
        /// Throws on a null URL or an interval of 1 minute or less; an interval of 2 gives a timer
        /// of 120000 ms. Any exception from the first fetch also leaves the constructor.
        /// </summary>
        public RSSFetcherFeed(string rss_url, double fetch_interval_in_minutes)
        {
            if (rss_url != null)
            {
                this._rss_url = rss_url;
            }
            else
            {
                throw new Exception("Most set rss url.");
            }
            if (fetch_interval_in_minutes > 1)
            {
                this._timer = new System.Timers.Timer(fetch_interval_in_minutes * 60000);
                this._timer.Elapsed += new System.Timers.ElapsedEventHandler(this.FetchRSS);
            }
            else
            {
                throw new Exception("Most set fetch interval greater than 1 minute.");
            }
            // This first call passes null event args, so a failure does not start the timer, and
            // the constructor throws before the next line enables it.
            this.FetchRSS(this, null);
            this._timer.Enabled = true;
        }

        public void FetchRSS(object sender, System.Timers.ElapsedEventArgs e)
        {
            // Stopping first keeps another tick from firing while a slow download or parse is
            // still running.
            this._timer.Stop();
            XmlDocument xdoc = new XmlDocument();
            // With no resolver, external DTDs and entities referenced by the feed are not fetched
            // while loading.
            xdoc.XmlResolver = null;
            try
            {
                WebRequest web_request = WebRequest.Create(this._rss_url);
                if (!(web_request is HttpWebRequest))
                    throw new Exception("Only http and https feeds can be fetched.");
                using (WebResponse web_response = web_request.GetResponse())
                {
                    Stream input = web_response.GetResponseStream();
                    xdoc.Load(input);
                }
            }
            catch (Exception ex)
            {
                // Only timed calls (e not null) restart the timer, so one failed download does not
                // end later refreshes.
                if (e != null) this._timer.Start();
                throw new Exception("Failed to fetch rss from url '" + this._rss_url + "'.", ex);
            }
            try
            {
                // name() matches by qualified name, so an unprefixed channel directly under the
                // root element is found whatever default namespace is declared. A missing channel,
                // title, link or description throws and is reported as a parse error.
                XmlNode channel = xdoc.SelectSingleNode("*/*[name()='channel']");
                this._rss_feed.title = channel.SelectSingleNode("*[name()='title']").InnerText;
                this._rss_feed.link = channel.SelectSingleNode("*[name()='link']").InnerText;
                this._rss_feed.description = HttpUtility.HtmlEncode(channel.SelectSingleNode("*[name()='description']").InnerText);
                this._rss_feed.last_fetch = System.DateTime.Now;
                this._rss_feed.items = new System.Collections.ArrayList() ;
                // Items are searched across the whole document, not only under channel, so items
                // placed beside the channel element are read too.
                XmlNodeList items = xdoc.SelectNodes("//*[name()='item']");
                long item_count = 0;
                foreach (XmlNode item in items)
                {
                    // Only the first three items are kept; later ones are still iterated but
                    // skipped.
                    long max_items = 3;
                    if (item_count < max_items)
                    {
                        RssItemStruct item_struct = new RssItemStruct();
                        try
                        {
                            // A missing element makes SelectSingleNode return null and InnerText
                            // throw, which the catch turns into the placeholder.
                            item_struct.title = item.SelectSingleNode("*[name()='title']").InnerText;
                        }
                        catch
                        {
                            item_struct.title = "No Title";
                        }
                        try
                        {
                            item_struct.link = item.SelectSingleNode("*[name()='link']").InnerText;
                        }
                        catch
                        {
                            item_struct.link = "No Link";
                        }
                        try
                        {
                            XmlNode enc_node = item.SelectSingleNode("*[name()='enclosure']");
                            // The id is ENC plus the value of the enclosure's first attribute,
                            // which is the URL when url is written first. Encoding keeps a quote
                            // in it from closing the single-quoted id.
                            string id = "ENC" + EncodeAttribute(enc_node.Attributes.Item(0).Value);
                            item_struct.enc = "<table><tr><TD class='button1' style='WIDTH: 256px; HEIGHT: 50px' id='" + id + " ' MCFocusable='true'>Play Podcast </TD></tr></table>";
                        }
                        catch
                        {
                            item_struct.enc = "";
                        }

                        // A missing description becomes empty text instead of an error.
                        string desc_plain = item.SelectSingleNode("*[name()='description']")?.InnerText ?? "";
                        string desc_html = HttpUtility.HtmlEncode(desc_plain);
                        try
                        {
                            item_struct.pubdate = item.SelectSingleNode("*[name()='pubDate']").InnerText;
                        }
                        catch
                        {
                            item_struct.pubdate = "Unknown";
                        }
                        try
                        {
                            item_struct.tag = item.SelectSingleNode("*[name()='category']").InnerText;
                        }
                        catch
                        {
                            item_struct.tag = "Unknown";
                        }

                        // Long text is split into two spans at character 1000. For example, 2500
                        // encoded characters give a first span of 1000 prefixed BIG: and a second
                        // span of 1500.
                        if (desc_html.Length > 2000)
                        {
                            string s1 = "<Span MCFocusable='true'  tabindex=0>BIG:" + desc_html.Substring(0, 1000) + "</span>" + "<Span  MCFocusable='true' tabindex=0>";


                            string s2 = desc_html.Substring(1000) + "</span>";
                            desc_html = s1 + s2;

                        }

                        desc_plain = System.Text.RegularExpressions.Regex.Replace(desc_plain, "<[^>]*>", "");
                        // The Read button's id is a relative viewitem.aspx URL. The link (with #
                        // turned into [) and the feed URL are URL-encoded as query values, then
                        // HTML-encoded for the attribute, so an & inside the link survives
                        // decoding and query parsing.
                        string more = "<BR><span class='button1' id='viewitem.aspx?item="+ EncodeAttribute(HttpUtility.UrlEncode(item_struct.link.Replace("#", "["))) + "&feed="+ EncodeAttribute(HttpUtility.UrlEncode(_rss_url)) + "' MCFocusable='true'  tabindex=0>Read</span><BR>";
                        item_struct.description = more + desc_html;


                        // Holds the same item and feed query as the Read button, without the page
                        // name and without HTML encoding.
                        item_struct.PlainDesc =  HttpUtility.UrlEncode(item_struct.link.Replace("#", "[")) + "&feed=" + HttpUtility.UrlEncode(_rss_url);
                        _rss_feed.items.Add(item_struct);
                        item_count = item_count + 1;
                    }

                }
            }
            catch (Exception ex)
            {
                if (e != null) this._timer.Start();
                throw new Exception("Failed to parse rss from url '" + this._rss_url + "'.", ex);
            }
            // Success restarts the timer for both the constructor call and timed calls.
            this._timer.Start();
        }

        /// <summary>
        /// Returns a copy of the struct. The items list inside is shared, but each fetch assigns a
        /// new list, so an earlier copy keeps its old items.
        /// </summary>
        public RssFeedStruct RssFeed
        {
            get
            {
                return this._rss_feed;
            }
        }

        /// <summary>
        /// Null gives an empty string. Apostrophes come out as &amp;#39; because the attributes
        /// built with this are single-quoted.
        /// </summary>
        private static string EncodeAttribute(string value)
        {
            if (value == null)
                return string.Empty;
            return HttpUtility.HtmlEncode(value).Replace("'", "&#39;");
        }
    }
}
