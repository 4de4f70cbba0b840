/*
 * Checks RssGenerator's XML by loading it and comparing the ordered names of child elements, so
 * both presence and order are asserted. Generator builds the minimal two-row source. Full sets
 * every channel property and fills each item through ItemProcessing. The tests then switch Version
 * and compare the output with what RSS 2.0 and 0.91 allow, including culture-independent dates,
 * formats, handler precedence and rejected versions.
 */
using System;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Threading;
using System.Xml;
using Xunit;

namespace Alriren.RssMaster.Tests
{
    public class RssGeneratorTests
    {
        /// <summary>
        /// A fixed time, so formatted dates can be compared exactly.
        /// </summary>
        static readonly DateTime Date = new DateTime(2024, 1, 2, 3, 4, 5);

        static RssGenerator Generator()
        {
            var table = new DataTable();
            table.Columns.Add("T");
            table.Columns.Add("L");
            table.Columns.Add("D");
            table.Rows.Add("Row 1", "http://x/1", "Desc 1");
            table.Rows.Add("Row 2", "http://x/2", "Desc 2");
            // Columns T, L and D feed each item's title, link and description.
            return new RssGenerator { Title = "T", Link = new Uri("http://x/"), Description = "D", DataSource = table, ItemTitleField = "T", ItemLinkField = "L", ItemDescriptionField = "D" };
        }

        // Every channel field set, and each item given a category, enclosure, GUID, author,
        // comments, date and source by the handler.
        static RssGenerator Full()
        {
            var g = Generator();
            g.Language = "en"; g.Copyright = "C"; g.ManagingEditor = "m@x"; g.WebMaster = "w@x";
            g.PubDate = Date; g.LastBuildDate = Date; g.Docs = new Uri("http://x/docs"); g.TTL = 60; g.Rating = "R";
            g.Categories.Add("Cat", new Uri("http://x/tax"));
            g.Cloud = new Cloud(new Uri("http://cloud/"), 80, "/rpc", "notify", "xml-rpc");
            g.Image = new Image(new Uri("http://x/i.png"), "Img", new Uri("http://x/"), 88, 31, "Pic");
            g.TextInput = new TextInput("Go", "Search", "q", new Uri("http://x/s"));
            g.SkipDays = WeekDays.Monday | WeekDays.Friday;
            g.SkipHours = DayHours.h00 | DayHours.h23;
            g.ItemProcessing += (s, e) =>
            {
                e.Item.Author = "a@x";
                e.Item.Comments = new Uri("http://x/c");
                e.Item.PubDate = Date;
                e.Item.Categories.Add("ItemCat", new Uri("http://x/d"));
                e.Item.Enclosure = new Enclosure(new Uri("http://x/a.mp3"), 0, "audio/mpeg");
                // The GUID comes from the row's T cell, so the first row gives gRow 1.
                e.Item.GUID = new GUID("g" + e.DataItem["T"], false);
                e.Item.Source = new Source("Src", new Uri("http://x/src"));
            };
            return g;
        }

        static string[] Children(XmlNode node)
        {
            return node.ChildNodes.Cast<XmlNode>().Select(n => n.Name).ToArray();
        }

        [Fact]
        public void Version20WritesEveryElementInSpecificationOrder()
        {
            var g = Full();
            g.Version = RssVersion.v20;
            var doc = new XmlDocument();
            doc.LoadXml(g.GenerateAsString());
            Assert.Equal("2.0", doc.SelectSingleNode("rss/@version").Value);
            var channel = doc.SelectSingleNode("rss/channel");
            // generator appears although it is never set, so the generator writes it by itself.
            Assert.Equal(new[] { "title", "link", "description", "language", "copyright", "managingEditor", "webMaster", "pubDate", "lastBuildDate", "category",
                "generator", "docs", "cloud", "ttl", "image", "rating", "textInput", "skipHours", "skipDays", "item", "item" }, Children(channel));
            // Dates use the ddd, dd MMM yyyy HH:mm:ss pattern followed by the zone offset.
            Assert.Equal(Date.ToString("ddd, dd MMM yyyy HH:mm:ss zzz"), channel["pubDate"].InnerText);
            Assert.Equal("http://x/tax", channel["category"].GetAttribute("domain"));
            Assert.Equal("Cat", channel["category"].InnerText);
            var cloud = channel["cloud"];
            Assert.Equal(new[] { "http://cloud/", "80", "/rpc", "notify", "xml-rpc" },
                new[] { "domain", "port", "path", "registerProcedure", "protocol" }.Select(cloud.GetAttribute));
            Assert.Equal(new[] { "url", "title", "link", "width", "height", "description" }, Children(channel["image"]));
            Assert.Equal("31", channel["image"]["height"].InnerText);
            Assert.Equal(new[] { "title", "description", "name", "link" }, Children(channel["textInput"]));
            Assert.Equal("q", channel["textInput"]["name"].InnerText);
            // The flags h00 and h23 are written as the hour numbers 0 and 23.
            Assert.Equal(new[] { "0", "23" }, channel["skipHours"].ChildNodes.Cast<XmlNode>().Select(n => n.InnerText));
            // Friday is written before Monday, so skipDays does not follow week order.
            Assert.Equal(new[] { "Friday", "Monday" }, channel["skipDays"].ChildNodes.Cast<XmlNode>().Select(n => n.InnerText));
            var item = channel["item"];
            Assert.Equal(new[] { "title", "link", "description", "author", "category", "comments", "enclosure", "guid", "pubDate", "source" }, Children(item));
            Assert.Equal("Row 1", item["title"].InnerText);
            // A length of 0 is still written as an attribute.
            Assert.Equal(new[] { "http://x/a.mp3", "0", "audio/mpeg" }, new[] { "url", "length", "type" }.Select(item["enclosure"].GetAttribute));
            Assert.Equal("false", item["guid"].GetAttribute("isPermaLink"));
            Assert.Equal("gRow 1", item["guid"].InnerText);
            Assert.Equal("http://x/src", item["source"].GetAttribute("url"));
            Assert.Equal("Src", item["source"].InnerText);
            Assert.Equal("http://x/d", item["category"].GetAttribute("domain"));
        }

        [Fact]
        public void DatesAreWrittenInEnglishWhateverTheCulture()
        {
            var culture = Thread.CurrentThread.CurrentCulture;
            // A French culture would give French day and month names unless the generator formats
            // dates with an invariant or English culture.
            Thread.CurrentThread.CurrentCulture = new CultureInfo("fr-FR");
            try
            {
                var channel = Full().Generate().SelectSingleNode("rss/channel");
                foreach (var date in new[] { channel["pubDate"], channel["lastBuildDate"], channel["item"]["pubDate"] })
                    Assert.StartsWith("Tue, 02 Jan 2024 03:04:05 ", date.InnerText);
            }
            finally
            {
                Thread.CurrentThread.CurrentCulture = culture;
            }
        }

        [Fact]
        public void Version091WritesOnlyWhatRss091Has()
        {
            var g = Full();
            g.Version = RssVersion.v091;
            var doc = g.Generate();
            Assert.Equal("0.91", doc.SelectSingleNode("rss/@version").Value);
            var channel = doc.SelectSingleNode("rss/channel");
            // In 0.91, docs and rating come before image, textinput is lower-case and skipDays
            // precedes skipHours. category, generator, cloud and ttl are not written.
            Assert.Equal(new[] { "title", "link", "description", "language", "copyright", "managingEditor", "webMaster", "pubDate", "lastBuildDate",
                "docs", "rating", "image", "textinput", "skipDays", "skipHours", "item", "item" }, Children(channel));
            Assert.Equal(new[] { "title", "description", "name", "link" }, Children(channel["textinput"]));
            // Every item field set by the handler beyond title, link and description is dropped in
            // 0.91.
            Assert.Equal(new[] { "title", "link", "description" }, Children(channel["item"]));
        }

        [Fact]
        public void UnsetVersionGenerates20AndUnsetValuesAreLeftOut()
        {
            var g = Generator();
            // The three-argument Image writes only url, title and link.
            g.Image = new Image(new Uri("http://x/i.png"), "Img", new Uri("http://x/"));
            var doc = g.Generate();
            Assert.Equal("2.0", doc.SelectSingleNode("rss/@version").Value);
            var channel = doc.SelectSingleNode("rss/channel");
            // Unset optional fields are omitted, leaving the required elements plus generator.
            Assert.Equal(new[] { "title", "link", "description", "generator", "image", "item", "item" }, Children(channel));
            Assert.Equal(new[] { "url", "title", "link" }, Children(channel["image"]));
            Assert.Equal(new[] { "title", "link", "description" }, Children(channel["item"]));
        }

        [Fact]
        public void HandlerValuesWinOverTheRowAndFormatsApply()
        {
            var g = Generator();
            // {0} is replaced by the field value, so Row 1 becomes [Row 1].
            g.ItemTitleFormat = "[{0}]";
            g.ItemLinkFormat = "{0}?from=rss";
            g.ItemProcessing += (s, e) => { if ((string)e.DataItem["T"] == "Row 2") e.Item.Title = "From handler"; };
            var items = g.Generate().SelectNodes("rss/channel/item");
            Assert.Equal("[Row 1]", items[0]["title"].InnerText);
            // The handler's title still passes through ItemTitleFormat, so formats are applied
            // after the handler runs.
            Assert.Equal("[From handler]", items[1]["title"].InnerText);
            Assert.Equal("http://x/2?from=rss", items[1]["link"].InnerText);
            Assert.Equal("Desc 2", items[1]["description"].InnerText);
        }

        [Fact]
        public void OtherVersionsAreNotSupported()
        {
            // The Version setter itself throws for any version other than 2.0 and 0.91.
            Assert.Throws<NotSupportedException>(() => Generator().Version = new Version(1, 0));
        }
    }
}
