/*
 * Exercises the feed pages end to end against the shared site. Each test writes throwaway feed
 * files into the site folder, requests a page with the feed's URL in the query, and asserts on the
 * rendered HTML or the redirect Location. Fetch and parse failures show up as redirects to
 * error.aspx, with aspxerrorpath naming the failing page. RSSFetcherFeed is also driven directly,
 * and the RSS2 control is checked through a generated page. Dispose deletes every file written.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Threading;
using System.Web;
using Bellano.RssFetcher;
using Xunit;

namespace Rss.Tests
{
    [Collection("site")]
    public class FeedPagesTests : IDisposable
    {
        /// <summary>
        /// Names of files written by this test instance, removed again in Dispose.
        /// </summary>
        readonly List<string> written = new List<string>();

        // Writes a file into the site's folder, where the site serves it, and returns its name.
        string Write(string extension, string text)
        {
            // The N format gives 32 hex digits, so files from different tests never share a name.
            var name = "test-" + Guid.NewGuid().ToString("N") + extension;
            File.WriteAllText(Path.Combine(Site.Folder, name), text);
            written.Add(name);
            return name;
        }

        string Feed(string items)
        {
            // The content namespace is declared so that items can carry content:encoded elements.
            return Site.Url + Write(".xml", "<?xml version=\"1.0\"?><rss version=\"2.0\" xmlns:content=\"http://purl.org/rss/1.0/modules/content/\"><channel>"
                + "<title>Test Feed</title><link>http://example.org/home</link><description>About the test feed</description>" + items + "</channel></rss>");
        }

        /// <summary>
        /// Item(3) gives title Title 3, a link ending /3 and description Text 3. The extra text
        /// goes just before the closing item tag.
        /// </summary>
        static string Item(int n, string extra = "")
        {
            return "<item><title>Title " + n + "</title><link>http://example.org/" + n + "</link><description>Text " + n + "</description>" + extra + "</item>";
        }

        public void Dispose()
        {
            foreach (var name in written) File.Delete(Path.Combine(Site.Folder, name));
        }

        [Fact]
        public void RssPageShowsTheFeedAndItsFirstThreeItems()
        {
            // Four items: the first has a pubDate, the second has no description and an escaped
            // ampersand in its link, the third has escaped markup as its description, and the
            // fourth must be cut off by the three-item limit.
            var feed = Feed(Item(1, "<pubDate>Mon, 01 Jan 2024 10:00:00 GMT</pubDate>") + "<item><title>Title 2</title><link>http://example.org/2?a=1&amp;b=2</link></item>"
                + "<item><title>Title 3</title><link>http://example.org/3</link><description>&lt;b&gt;bold&lt;/b&gt;</description></item>" + Item(4));
            var body = Site.Get("rsspage.aspx?feed=" + feed).Body;
            Assert.Contains("<a href=\"http://example.org/home\">Test Feed</a>", body);
            Assert.Contains("About the test feed", body);
            Assert.Contains("<a href=\"http://example.org/1\">Title 1</a>", body);
            Assert.Contains(">Read</span><BR>Text 1", body);
            Assert.Contains("Mon, 01 Jan 2024 10:00:00 GMT", body);
            Assert.Contains("Title 3", body);
            // The markup is shown still escaped, directly after the Read button, not rendered as
            // bold text.
            Assert.Contains(">Read</span><BR>&lt;b&gt;bold&lt;/b&gt;</div>", body);
            Assert.DoesNotContain("Title 4", body);
            // Takes the second Read button's id (index 1), HTML-decodes it and parses it as a
            // query string. The round trip must return the link with a literal & and the exact
            // feed URL.
            var read = HttpUtility.ParseQueryString(HttpUtility.HtmlDecode(Regex.Matches(body, "id='viewitem.aspx(\\?[^']*)'")[1].Groups[1].Value));
            Assert.Equal("http://example.org/2?a=1&b=2", read["item"]);
            Assert.Equal(feed, read["feed"]);
            // The page prints when the feed was fetched, with the time in hours and minutes.
            Assert.Matches(@"Fetched \S+ \d\d:\d\d", body);
        }

        [Fact]
        public void MenuFeedListsTheMenusFeeds()
        {
            Site.SetMenu(true);
            // menu.aspx answers with a redirect, which is followed here by hand with a second
            // request.
            var body = Site.Get(Site.Get("menu.aspx").Location).Body;
            Assert.Contains("<a href=\"http://localhost:39990/rss/rsspage.aspx?feed=http://spaces.msn.com/members/sampleuser/feed.rss\">Sample Blog</a>", body);
            Assert.Contains("The Windows Media Center Show", body);
        }

        [Fact]
        public void AFeedThatCannotBeFetchedOrParsedEndsOnTheFeedError()
        {
            var unparsable = Site.Url + Write(".xml", "<html><body>no channel</body></html>");
            var local = "file://" + Path.Combine(Site.Folder, Path.GetFileName(Feed(Item(1))));
            foreach (var feed in new[] { Site.Url + "test-missing.xml", unparsable, local })
            {
                var response = Site.Get("rsspage.aspx?feed=" + feed);
                Assert.Equal("/rss/error.aspx?aspxerrorpath=/rss/rsspage.aspx", response.Location);
            }
        }

        [Fact]
        public void MobileModeRedirectsAndMobilePageShowsTheFeed()
        {
            // The feed URL carries its own query. It is escaped so that x and y stay inside the
            // feed parameter, and the redirect must pass it on unchanged.
            var feed = Feed(Item(1)) + "?x=1&y=2";
            var location = Site.Get("rsspage.aspx?mode=mobile&feed=" + Uri.EscapeDataString(feed)).Location;
            Assert.EndsWith("mobilerss.aspx", location.Substring(0, location.IndexOf('?')));
            Assert.Equal(feed, HttpUtility.ParseQueryString(location.Substring(location.IndexOf('?')))["feed"]);
            var body = Site.Get("mobilerss.aspx?feed=" + Uri.EscapeDataString(feed)).Body;
            Assert.Contains("Test Feed", body);
            Assert.Contains("Title 1", body);
        }

        [Fact]
        public void ControlHostAndFetcherPageShowTheMenuFeed()
        {
            Site.SetMenu(true);
            foreach (var page in new[] { "rsscontrolhost.aspx", "rssfetcherpage.aspx" })
            {
                var body = Site.Get(page).Body;
                Assert.Contains("My RSS Reader - My Feeds", body);
                Assert.Contains("Sample Blog", body);
            }
        }

        [Fact]
        public void ViewItemShowsContentAndTheEnclosureButton()
        {
            // The items are: one with content:encoded and an mp3 enclosure, one with a wmv
            // enclosure, one whose link holds an apostrophe and whose enclosure ends in upper-case
            // .WMA, and one with no description and escaped markup in its title.
            var feed = Feed(Item(1, "<content:encoded>Full &lt;b&gt;story&lt;/b&gt;</content:encoded><enclosure url=\"http://example.org/a.mp3\" length=\"1\" type=\"audio/mpeg\"/>")
                + Item(2, "<enclosure url=\"http://example.org/b.wmv\" length=\"1\" type=\"video/x-ms-wmv\"/>")
                + "<item><title>Quoted</title><link>http://example.org/it's</link><description>Quote text</description><enclosure url=\"http://example.org/c.WMA\" length=\"1\" type=\"audio/x-ms-wma\"/></item>"
                + "<item><title>No &lt;i&gt;text&lt;/i&gt;</title><link>http://example.org/4</link></item>");
            var first = Site.Get("ViewItem.aspx?feed=" + feed + "&item=http://example.org/1").Body;
            Assert.Contains("Title 1", first);
            Assert.Contains("Full &lt;b&gt;story&lt;/b&gt;", first);
            // When content:encoded is present, it is shown instead of the description.
            Assert.DoesNotContain("Text 1", first);
            Assert.Contains("id=\"http://example.org/1\" MCFocusable='true'>View Page in IE", first);
            // The button id is prefixed AUD for audio and VID for video. The .WMA enclosure still
            // gets the Play Podcast button, so the extension is matched without regard to case.
            Assert.Contains("id=\"AUDhttp://example.org/a.mp3\" MCFocusable='true'>Play Podcast", first);
            var second = Site.Get("ViewItem.aspx?feed=" + feed + "&item=http://example.org/2").Body;
            Assert.Contains("Text 2", second);
            Assert.Contains("id=\"VIDhttp://example.org/b.wmv\" MCFocusable='true'>Play Video", second);
            var quoted = Site.Get("ViewItem.aspx?feed=" + feed + "&item=" + Uri.EscapeDataString("http://example.org/it's")).Body;
            Assert.Contains("Quote text", quoted);
            Assert.Contains("Play Podcast", quoted);
            var untold = Site.Get("ViewItem.aspx?feed=" + feed + "&item=http://example.org/4");
            // An item without a description still renders with status OK, and its title stays
            // escaped in the heading.
            Assert.Equal(HttpStatusCode.OK, untold.Status);
            Assert.Contains("<h1>No &lt;i&gt;text&lt;/i&gt;</h1>", untold.Body);
            var local = Path.Combine(Site.Folder, Path.GetFileName(feed));
            // A local file path given as the feed ends on the error page for ViewItem.aspx.
            Assert.Equal("/rss/error.aspx?aspxerrorpath=/rss/ViewItem.aspx", Site.Get("ViewItem.aspx?feed=" + local + "&item=http://example.org/1").Location);
        }

        [Fact]
        public void ViewItemOfAMenuItemRedirectsToItsRssPage()
        {
            // An item link that points at the site's own rsspage.aspx is redirected to that page,
            // and the feed parameter x plays no part.
            var response = Site.Get("ViewItem.aspx?feed=x&item=" + Uri.EscapeDataString("http://localhost:39990/rss/rsspage.aspx?feed=http://example.org/f.xml"));
            Assert.Equal("rsspage.aspx?feed=http://example.org/f.xml", response.Location);
        }

        [Fact]
        public void TitlesLoadsTheFeedAndRendersThePage()
        {
            var feed = Feed(Item(1));
            var response = Site.Get("titles.aspx?feed=" + feed);
            Assert.Equal(HttpStatusCode.OK, response.Status);
            Assert.Contains("<title>Titles</title>", response.Body);
            var local = Path.Combine(Site.Folder, Path.GetFileName(feed));
            Assert.Equal("/rss/error.aspx?aspxerrorpath=/rss/titles.aspx", Site.Get("titles.aspx?feed=" + local).Location);
        }

        [Fact]
        public void TheFetcherRefreshesAgainAfterATimedFetchFails()
        {
            var feed = Feed(Item(1));
            var file = Path.Combine(Site.Folder, Path.GetFileName(feed));
            var text = File.ReadAllText(file);
            // 2 minutes is the smallest whole interval the constructor accepts. The constructor
            // fetches once synchronously, so the file must exist at this point.
            var fetcher = new RSSFetcherFeed(feed, 2);
            // The private timer is taken by reflection so its interval can be cut to 200 ms.
            var timer = (System.Timers.Timer)typeof(RSSFetcherFeed).GetField("_timer", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(fetcher);
            try
            {
                // With the file gone, the timed fetches fail. The rewritten title can only appear
                // if a failed timed fetch restarts the timer; the loop polls up to 50 times, 100
                // ms apart.
                File.Delete(file);
                timer.Interval = 200;
                Thread.Sleep(1000);
                File.WriteAllText(file, text.Replace("Test Feed", "Changed Feed"));
                for (var tries = 0; tries < 50 && fetcher.RssFeed.title != "Changed Feed"; tries++) Thread.Sleep(100);
                Assert.Equal("Changed Feed", fetcher.RssFeed.title);
            }
            finally
            {
                // Stopped so it does not keep fetching after Dispose deletes the file.
                timer.Stop();
            }
        }

        [Fact]
        public void Rss2ShowsTheFeedItIsFilledWith()
        {
            var feed = Feed(Item(1));
            // The generated page registers RSS2.ascx and calls its FillPage with the feed URL
            // during Page_Load.
            var page = Write(".aspx", "<%@ Page Language=\"C#\" %><%@ Register TagPrefix=\"uc\" TagName=\"RSS2\" Src=\"RSS2.ascx\" %>"
                + "<script runat=\"server\">void Page_Load(object s, EventArgs e) { control.FillPage(\"" + feed + "\"); }</script><uc:RSS2 id=\"control\" runat=\"server\" />");
            var body = Site.Get(page).Body;
            Assert.Contains("Test Feed", body);
            Assert.Contains("Title 1", body);
        }
    }
}
