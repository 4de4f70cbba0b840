/*
 * Checks the pages that read feeds.xml, plus a few pages that only render content. Each instance
 * reads the file's text when it is created and writes it back in Dispose, so SaveFeeds can
 * overwrite the file freely. menu.xml's presence is not set here.
 */
using System;
using System.IO;
using System.Linq;
using System.Net;
using Xunit;

namespace Rss.Tests
{
    [Collection("site")]
    public class FeedsPagesTests : IDisposable
    {
        static readonly string FeedsFile = Path.Combine(Site.Folder, "feeds.xml");
        readonly string original = File.ReadAllText(FeedsFile);

        // Writes feeds.xml as FeedEdit's Form1 saves it: ten Feed elements under Feeds.
        static void SaveFeeds(string prefix)
        {
            // SaveFeeds("News") gives titles News 1 to News 10, with URLs ending News1.xml to
            // News10.xml.
            File.WriteAllText(FeedsFile, "<Feeds>" + string.Concat(Enumerable.Range(1, 10).Select(i =>
                "<Feed Title=\"" + prefix + " " + i + "\">http://example.org/" + prefix + i + ".xml</Feed>")) + "</Feeds>");
        }

        public void Dispose()
        {
            File.WriteAllText(FeedsFile, original);
        }

        [Fact]
        public void RedirectGoesToTheNthFeed()
        {
            SaveFeeds("News");
            // id is 1-based: 1 picks the first Feed element and 10 picks the last.
            Assert.Equal("rsspage.aspx?feed=http://example.org/News1.xml", Site.Get("redirect.aspx?id=1").Location);
            Assert.Equal("rsspage.aspx?feed=http://example.org/News10.xml", Site.Get("redirect.aspx?id=10").Location);
        }

        [Fact]
        public void RssMenuShowsTheFirstTwoTitlesAsLastSaved()
        {
            SaveFeeds("Old");
            var body = Site.Get("RSSMenu.aspx").Body;
            Assert.Contains(">Old 1</span>", body);
            Assert.Contains(">Old 2</span>", body);
            Assert.DoesNotContain("Old 3", body);
            // Saving again and requesting again checks that the menu reads the file on each
            // request instead of keeping the first titles.
            SaveFeeds("New");
            body = Site.Get("RSSMenu.aspx").Body;
            Assert.Contains(">New 1</span>", body);
            Assert.Contains(">New 2</span>", body);
        }

        [Fact]
        public void RssHelperWritesThePageTitleEncoded()
        {
            var response = Site.Get("rsshelper.aspx?pagetitle=" + Uri.EscapeDataString("1 < 2 & 3 > \"x\""));
            Assert.Equal(HttpStatusCode.OK, response.Status);
            // All of <, &, > and the double quotes come back encoded.
            Assert.StartsWith("1 &lt; 2 &amp; 3 &gt; &quot;x&quot;", response.Body);
        }

        [Fact]
        public void PlainPagesAnswerWithTheirContent()
        {
            Assert.Contains("<h1>My RSS Reader</h1>", Site.Get("_template.aspx").Body);
            Assert.Contains("<title>Setup</title>", Site.Get("setup.aspx").Body);
            Assert.Contains("<title>Register</title>", Site.Get("RegApp.aspx").Body);
            Assert.Contains("<title>Manual</title>", Site.Get("manual.aspx").Body);
            Assert.Contains("<title>TPN</title>", Site.Get("TPN.aspx").Body);
            Assert.Contains("href=\"mobilerss.aspx?feed=http://localhost:39990/rss/menu.xml\"", Site.Get("Mobile.aspx").Body);
        }
    }
}
