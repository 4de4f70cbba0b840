/*
 * Checks the site's entry and error flow. It covers default.aspx with and without menu.xml, the
 * nomenu page creating menu.xml from defmenu.xml, how error.aspx words its message by the failing
 * page, and menu.xml being served as XML. Each test that depends on menu.xml first sets whether it
 * exists, since all of them share one site folder.
 */
using System;
using System.IO;
using System.Net;
using System.Xml;
using Xunit;

namespace Rss.Tests
{
    [Collection("site")]
    public class ServeTests
    {
        [Fact]
        public void SiteAnswersAtRss()
        {
            Site.SetMenu(true);
            // An empty path requests the site root, whose default document answers with a 302 to
            // menu.aspx.
            var response = Site.Get("");
            Assert.Equal(HttpStatusCode.Found, response.Status);
            Assert.Equal("/rss/menu.aspx", response.Location);
        }

        [Fact]
        public void DefaultWithoutMenuShowsTheNoMenuPage()
        {
            Site.SetMenu(false);
            var response = Site.Get("default.aspx");
            // Status OK with the no-menu text shows that the page was transferred on the server,
            // not redirected.
            Assert.Equal(HttpStatusCode.OK, response.Status);
            Assert.Contains("There is no feed list yet.", response.Body);
            Assert.Contains("nomenu.aspx?mode=create", response.Body);
        }

        [Fact]
        public void NoMenuCreateCopiesTheDefaultListAndRedirectsToDefault()
        {
            Site.SetMenu(false);
            var response = Site.Get("nomenu.aspx?mode=create");
            Assert.Equal(HttpStatusCode.Found, response.Status);
            Assert.EndsWith("default.aspx", response.Location);
            Assert.Equal(File.ReadAllText(Path.Combine(Site.Folder, "defmenu.xml")), File.ReadAllText(Path.Combine(Site.Folder, "menu.xml")));
        }

        [Fact]
        public void DefaultWithMenuRedirectsToMenuWhichRedirectsToTheMenuFeed()
        {
            Site.SetMenu(true);
            Assert.Equal("/rss/menu.aspx", Site.Get("default.aspx").Location);
            // The menu feed URL is built from the machine name rather than localhost.
            Assert.Equal("rsspage.aspx?feed=http://" + Environment.MachineName + ":39990/rss/menu.xml", Site.Get("menu.aspx").Location);
        }

        [Fact]
        public void ErrorPageTellsFeedErrorsFromDownloadErrors()
        {
            // error.aspx chooses its wording from aspxerrorpath: the rsspage.aspx path gives the
            // invalid-feed message and the titles.aspx path gives the download message.
            var feed = Site.Get("error.aspx?aspxerrorpath=/rss/rsspage.aspx").Body;
            Assert.Contains("Sorry, there was an error displaying your RSS feed. Please check the feed is valid", feed);
            Assert.Contains("Please press Back", feed);
            var download = Site.Get("error.aspx?aspxerrorpath=/rss/titles.aspx").Body;
            Assert.Contains("Sorry, unable to download feed", download);
            Assert.Contains("Please press Back", download);
        }

        [Fact]
        public void AnErrorInAPageLandsOnTheErrorPage()
        {
            Site.SetMenu(true);
            // With menu.xml already present, the create request fails and the site's error
            // handling redirects to error.aspx.
            var response = Site.Get("nomenu.aspx?mode=create");
            Assert.Equal(HttpStatusCode.Found, response.Status);
            Assert.Equal("/rss/error.aspx?aspxerrorpath=/rss/nomenu.aspx", response.Location);
        }

        [Fact]
        public void MenuFeedIsServedAsXml()
        {
            Site.SetMenu(true);
            var response = Site.Get("menu.xml");
            Assert.StartsWith("text/xml", response.ContentType);
            var doc = new XmlDocument();
            doc.LoadXml(response.Body);
            // The copied list's root element is the upper-case RSS and holds two items.
            Assert.Equal(2, doc.SelectNodes("RSS/channel/item").Count);
        }
    }
}
