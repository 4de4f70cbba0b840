/*
 * Shows how an RssGenerator turns rows into feed items. The three Item*Field properties name the
 * columns read for each item's title, link and description. A handler adds extras for each row,
 * and Version picks the output format before each GenerateAsString call.
 */
using System;
using System.Data;
using Alriren.RssMaster;

// Fills a DataTable of two rows and prints it as RSS 2.0 and as RSS 0.91.
class Program
{
    static void Main()
    {
        var table = new DataTable();
        table.Columns.Add("Headline");
        table.Columns.Add("Url");
        table.Columns.Add("Summary");
        table.Rows.Add("First story", "http://news.example/1", "The first story.");
        table.Rows.Add("Second story", "http://news.example/2", "The second story.");

        var generator = new RssGenerator
        {
            Title = "Example News",
            Link = new Uri("http://news.example/"),
            Description = "Stories from a DataTable",
            Language = "en-us",
            LastBuildDate = DateTime.Now,
            DataSource = table,
            ItemTitleField = "Headline",
            ItemLinkField = "Url",
            ItemDescriptionField = "Summary"
        };
        // The handler receives the source row in e.DataItem and the item being built in e.Item.
        // Each item's enclosure URL (the Url cell plus .mp3) and GUID therefore come from its own
        // row.
        generator.ItemProcessing += (sender, e) =>
        {
            var url = (string)e.DataItem["Url"];
            e.Item.Categories.Add("News");
            e.Item.Enclosure = new Enclosure(new Uri(url + ".mp3"), 1024, "audio/mpeg");
            e.Item.GUID = new GUID(url, true);
        };

        generator.Version = RssVersion.v20;
        Console.WriteLine(generator.GenerateAsString());
        // Under 0.91 the items carry only title, link and description, so the category, enclosure
        // and GUID added by the handler are left out of the second output.
        generator.Version = RssVersion.v091;
        Console.WriteLine(generator.GenerateAsString());
    }
}
