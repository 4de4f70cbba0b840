using System;
using System.Data;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Xml;
using System.Xml.Serialization;
using System.Xml.XPath;
using System.Xml.Xsl;

namespace Alriren.RssMaster {
    /// <summary>
    /// Generates an RSS feed from a custom source.
    /// </summary>
    public class RssGenerator {
        private const string Generator = "RSSMaster 1.0 (http://www.feedtools.example/rssmaster)";
        private const string DateFormatRFC822 = "ddd, dd MMM yyyy HH:mm:ss zzz";
        private Version m_Version;

        /// <summary>
        /// The name of the channel.
        /// It's how people refer to your service.
        /// If you have an HTML website that contains the same information as your RSS file,
        /// the title of your channel should be the same as the title of your website.
        /// </summary>
        public string Title;

        /// <summary>
        /// The URL to the HTML website corresponding to the channel.
        /// </summary>
        public Uri Link;

        /// <summary>
        /// Phrase or sentence describing the channel.
        /// </summary>
        public string Description;

        /// <summary>
        /// The language the channel is written in.
        /// This allows aggregators to group all Italian language sites, for example, on a single page.
        /// A list of allowable values for this element, as provided by Netscape, is here.
        /// You may also use values defined by the W3C.
        /// </summary>
        public string Language;

        /// <summary>
        /// Copyright notice for content in the channel.
        /// </summary>
        public string Copyright;

        /// <summary>
        /// Email address for person responsible for editorial content.
        /// </summary>
        public string ManagingEditor;

        /// <summary>
        /// Email address for person responsible for technical issues relating to channel.
        /// </summary>
        public string WebMaster;

        /// <summary>
        /// The publication date for the content.
        /// </summary>
        public DateTime PubDate;

        /// <summary>
        /// A string indicating the last time the content of the channel changed.
        /// </summary>
        public DateTime LastBuildDate;

        /// <summary>
        /// A URL that points to the documentation for the format used in the RSS file.
        /// It's probably a pointer to this page.
        /// It's for people who might stumble across an RSS file on a Web server 25 years from now
        /// and wonder what it is.
        /// </summary>
        public Uri Docs;

        /// <summary>
        /// A class that specifies a web service that supports the rssCloud interface which
        /// can be implemented in HTTP-POST, XML-RPC or SOAP 1.1.
        /// </summary>
        public Cloud Cloud;

        /// <summary>
        /// ttl stands for time to live. It's a number of minutes that indicates
        /// how long a channel can be cached before refreshing from the source.
        /// </summary>
        public int TTL;

        /// <summary>
        /// Specifies a GIF, JPEG or PNG image that can be displayed with the channel.
        /// </summary>
        public Image Image;

        /// <summary>
        /// The PICS rating for the channel.
        /// </summary>
        public string Rating;

        /// <summary>
        /// Specifies a text input box that can be displayed with the channel.
        /// </summary>
        public TextInput TextInput;

        /// <summary>
        /// A hint for aggregators telling them which days they can skip.
        /// </summary>
        public WeekDays SkipDays;

        /// <summary>
        /// A hint for aggregators telling them which hours they can skip. 
        /// </summary>
        public DayHours SkipHours;

        /// <summary>
        /// Names of the element fields in the data source.
        /// </summary>
        public string ItemTitleField,
            ItemLinkField,
            ItemDescriptionField,
            ItemAuthorField,
            ItemCommentsField,
            ItemPubDateField;

        /// <summary>
        /// Format that will be applied to items' field names.
        /// </summary>
        public string ItemTitleFormat,
            ItemLinkFormat,
            ItemDescriptionFormat,
            ItemAuthorFormat,
            ItemCommentsFormat,
            ItemPubDateFormat;

        /// <summary>
        /// Collection of channel categories.
        /// </summary>
        public CategoryCollection Categories = new CategoryCollection();

        /// <summary>
        /// RSS version to generate.
        /// </summary>
        public Version Version {
            get { return m_Version; }
            set {
                if (value == RssVersion.v091 || value == RssVersion.v20) m_Version = value;
                else throw new NotSupportedException("This version of RSS is not supported.");
            }
        }

        /// <summary>
        /// The data source that will be converted to RSS format.
        /// </summary>
        public System.Data.DataTable DataSource;

        /// <summary>
        /// Called when an item is processed. You can override the data source fields this way.
        /// </summary>
        public event OnItemProcessing ItemProcessing;

        /// <summary>
        /// Central writer for every element. Null values, an int of 0 and DateTime.MinValue count
        /// as "not set": nothing is appended and null is returned, so callers must not assume a
        /// node exists. An empty string is still written as an empty element, which is how the
        /// container overloads below create parent nodes. Only int is tested for zero, so a ulong
        /// or bool value such as 0 or false is always written.
        /// </summary>
        private XmlElement AddElement(string Name, object Value, string Format, XmlElement Parent, XmlDocument Document) {
            if (Value == null || (Value is int && (int)Value == 0)
                || (Value is DateTime && (DateTime)Value == DateTime.MinValue)) return null;
            // Without a format the value's own ToString is used, so a Uri or bool is written in
            // its default text form, for example "True" or "False".
            string Output = Value.ToString();
            // A DateTime takes Format as a date pattern. Any other value is placed into a
            // composite format string, for example "[{0}]" turns "News" into "[News]".
            if (Format != null) {
                if (Value is DateTime) Output = ((DateTime)Value).ToString(Format, CultureInfo.InvariantCulture);
                else Output = string.Format(Format, Output);
            }
            // The element is appended before its text is set. The returned node is the one
            // attached to Parent, so children or attributes added to it land in the document.
            XmlElement Node = (XmlElement)Parent.AppendChild(Document.CreateElement(Name));
            Node.InnerText = Output;
            return Node;
        }

        /// <summary>
        /// Convenience overload with no format; it keeps the same rules for skipping null, zero and
        /// MinValue values.
        /// </summary>
        private XmlElement AddElement(string Name, object Value, XmlElement Parent, XmlDocument Document) {
            return AddElement(Name, Value, null, Parent, Document);
        }

        /// <summary>
        /// Creates an empty container element. Passing string.Empty rather than null is what keeps
        /// AddElement from skipping it.
        /// </summary>
        private XmlElement AddElement(string Name, XmlElement Parent, XmlDocument Document) {
            return AddElement(Name, string.Empty, null, Parent, Document);
        }

        /// <summary>
        /// Writes a Category element with its name as text and Domain as an attribute. When Name is
        /// null no element is created, and the Name check keeps the attribute code from running on
        /// a missing node.
        /// </summary>
        private void AddCategory(Category Category, XmlElement Parent, XmlDocument Document) {
            XmlElement Node = AddElement("Category", Category.Name, Parent, Document);
            if (Category.Name != null && Category.Domain != null) {
                XmlAttribute Attribute = Node.Attributes.Append(Document.CreateAttribute("Domain"));
                Attribute.Value = Category.Domain.ToString();
            }
        }

        /// <summary>
        /// Writes one Day element when every bit of Day is set in the SkipDays mask. The text is
        /// the enum name, for example "Friday".
        /// </summary>
        private void AddSkipDay(WeekDays Day, WeekDays SkipDays, XmlElement Parent, XmlDocument Document) {
            if ((SkipDays & Day) == Day) AddElement("Day", Day.ToString(), Parent, Document);
        }

        /// <summary>
        /// Turns a DayHours flag into its hour number by dropping the leading 'h' from the enum
        /// name, for example h07 becomes "07", parses to 7 and is written as "7". This depends on
        /// every DayHours member being named 'h' followed by digits.
        /// </summary>
        private void AddSkipHours(DayHours Hour, DayHours SkipHours, XmlElement Parent, XmlDocument Document) {
            if ((SkipHours & Hour) == Hour) AddElement("Hour", byte.Parse(Hour.ToString().TrimStart('h')).ToString(), Parent, Document);
        }

        /// <summary>
        /// Reads a column from the row by name. Any exception, such as a null or unknown column
        /// name, yields null, and AddElement then leaves the element out. A DBNull cell turns into
        /// an empty string, which is written as an empty element.
        /// </summary>
        private string GetField(string Name, DataRow Row, DataTable Source) {
            try {
                return Row.ItemArray[Source.Columns[Name].Ordinal].ToString();
            } catch {
                return null;
            }
        }

        /// <summary>
        /// Generates an RSS file in an XmlDocument object.
        /// </summary>
        /// <returns>An XmlDocument object containing RSS data.</returns>        
        public XmlDocument Generate() {
            // Builds an intermediate document whose element names belong to this library, not to
            // RSS. The embedded stylesheet maps it to the real RSS layout, so renaming any element
            // here also requires changing both XSLT resources.
            XmlDocument Document = new XmlDocument();
            XmlElement RootNode = (XmlElement)Document.AppendChild(Document.CreateElement("RSS"));
            AddElement("Generator", Generator, RootNode, Document);
            AddElement("Title", Title, RootNode, Document);
            AddElement("Link", Link, RootNode, Document);
            AddElement("Description", Description, RootNode, Document);
            AddElement("Language", Language, RootNode, Document);
            AddElement("Copyright", Copyright, RootNode, Document);
            AddElement("ManagingEditor", ManagingEditor, RootNode, Document);
            AddElement("WebMaster", WebMaster, RootNode, Document);
            // Unset dates are DateTime.MinValue and are skipped. Set dates are written in the RFC
            // 822 style pattern, for example "Mon, 05 Jun 2006 14:30:00 +02:00".
            AddElement("PubDate", PubDate, DateFormatRFC822, RootNode, Document);
            AddElement("LastBuildDate", LastBuildDate, DateFormatRFC822, RootNode, Document);
            AddElement("Docs", Docs, RootNode, Document);
            // A TTL of 0 is treated as unset and left out.
            AddElement("TTL", TTL, RootNode, Document);
            AddElement("Rating", Rating, RootNode, Document);

            // The Categories container is written only when there is at least one category, so an
            // empty collection leaves no empty node.
            if (Categories.Count > 0) {
                XmlElement CategoriesNode = AddElement("Categories", RootNode, Document);
                foreach (Category Current in Categories) AddCategory(Current, CategoriesNode, Document);
            }

            if (this.Cloud != null) {
                XmlElement CloudNode = AddElement("Cloud", RootNode, Document);
                AddElement("Domain", Cloud.Domain, CloudNode, Document);
                // A Port of 0 is left out, the same as any other int that is zero.
                AddElement("Port", Cloud.Port, CloudNode, Document);
                AddElement("Path", Cloud.Path, CloudNode, Document);
                AddElement("RegisterProcedure", Cloud.RegisterProcedure, CloudNode, Document);
                AddElement("Protocol", Cloud.Protocol, CloudNode, Document);
            }

            if (this.Image != null) {
                XmlElement ImageNode = AddElement("Image", RootNode, Document);
                AddElement("URL", Image.Url, ImageNode, Document);
                AddElement("Title", Image.Title, ImageNode, Document);
                AddElement("Link", Image.Link, ImageNode, Document);
                // A Width or Height of 0 is left out, so a default-constructed Image writes no
                // size.
                AddElement("Width", Image.Width, ImageNode, Document);
                AddElement("Height", Image.Height, ImageNode, Document);
                AddElement("Description", Image.Description, ImageNode, Document);
            }

            if (this.TextInput != null) {
                XmlElement TextInputNode = AddElement("TextInput", RootNode, Document);
                AddElement("Title", TextInput.Title, TextInputNode, Document);
                AddElement("Description", TextInput.Description, TextInputNode, Document);
                AddElement("Name", TextInput.Name, TextInputNode, Document);
                AddElement("Link", TextInput.Link, TextInputNode, Document);
            }

            // SkipDays is a flag mask. Zero means none, and no SkipDays element is written at all.
            if (this.SkipDays != 0) {
                XmlElement SkipDaysNode = AddElement("SkipDays", RootNode, Document);
                // Days are tested one by one in a fixed order, which sets the order of the output;
                // a mask of Monday | Friday writes Friday, then Monday.
                AddSkipDay(WeekDays.Friday, SkipDays, SkipDaysNode, Document);
                AddSkipDay(WeekDays.Monday, SkipDays, SkipDaysNode, Document);
                AddSkipDay(WeekDays.Saturday, SkipDays, SkipDaysNode, Document);
                AddSkipDay(WeekDays.Sunday, SkipDays, SkipDaysNode, Document);
                AddSkipDay(WeekDays.Thursday, SkipDays, SkipDaysNode, Document);
                AddSkipDay(WeekDays.Tuesday, SkipDays, SkipDaysNode, Document);
                AddSkipDay(WeekDays.Wednesday, SkipDays, SkipDaysNode, Document);
            }

            // SkipHours is a flag mask covering h00 to h23. Zero writes no SkipHours element.
            if (this.SkipHours != 0) {
                XmlElement SkipHoursNode = AddElement("SkipHours", RootNode, Document);
                AddSkipHours(DayHours.h00, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h01, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h02, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h03, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h04, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h05, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h06, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h07, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h08, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h09, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h10, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h11, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h12, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h13, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h14, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h15, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h16, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h17, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h18, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h19, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h20, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h21, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h22, SkipHours, SkipHoursNode, Document);
                AddSkipHours(DayHours.h23, SkipHours, SkipHoursNode, Document);
            }

            // Items is always written, even when the table has no rows. DataSource must be set,
            // because its Rows are read directly.
            XmlElement ItemsNode = AddElement("Items", RootNode, Document);
            foreach (DataRow DataItem in DataSource.Rows) {
                // Each row gets a fresh Item. Fields the handler leaves null or unset fall back to
                // the configured columns of that same row.
                ItemProcessingArgs ItemProcessing = new ItemProcessingArgs(DataItem);
                // The handler runs before the item element is created, so it can fill Item fields,
                // categories, enclosure, GUID and source from the row.
                if (this.ItemProcessing != null) this.ItemProcessing(this, ItemProcessing);

                XmlElement ItemNode = AddElement("Item", ItemsNode, Document);

                string ItemTitle = ItemProcessing.Item.Title != null ? ItemProcessing.Item.Title : GetField(ItemTitleField, DataItem, DataSource);
                string ItemLink = ItemProcessing.Item.Link != null ? ItemProcessing.Item.Link.ToString() : GetField(ItemLinkField, DataItem, DataSource);
                string ItemDescription = ItemProcessing.Item.Description != null ? ItemProcessing.Item.Description : GetField(ItemDescriptionField, DataItem, DataSource);
                string ItemAuthor = ItemProcessing.Item.Author != null ? ItemProcessing.Item.Author : GetField(ItemAuthorField, DataItem, DataSource);
                string ItemComments = ItemProcessing.Item.Comments != null ? ItemProcessing.Item.Comments.ToString() : GetField(ItemCommentsField, DataItem, DataSource);
                // A PubDate set by the handler is formatted here as a string, so ItemPubDateFormat
                // is then used as a composite format on that text rather than as a date pattern. A
                // PubDate read from the column is the cell's ToString text.
                string ItemPubDate = ItemProcessing.Item.PubDate != DateTime.MinValue ? ItemProcessing.Item.PubDate.ToString(DateFormatRFC822, CultureInfo.InvariantCulture) : GetField(ItemPubDateField, DataItem, DataSource);

                // All item values are strings at this point, so each Item*Format is applied
                // through string.Format with {0} standing for the value.
                AddElement("Title", ItemTitle, ItemTitleFormat, ItemNode, Document);
                AddElement("Link", ItemLink, ItemLinkFormat, ItemNode, Document);
                AddElement("Description", ItemDescription, ItemDescriptionFormat, ItemNode, Document);
                AddElement("Author", ItemAuthor, ItemAuthorFormat, ItemNode, Document);
                AddElement("Comments", ItemComments, ItemCommentsFormat, ItemNode, Document);
                AddElement("PubDate", ItemPubDate, ItemPubDateFormat, ItemNode, Document);

                // Item categories come only from the handler; there is no column mapping for them.
                if (ItemProcessing.Item.Categories.Count > 0) {
                    XmlElement CategoriesNode = AddElement("Categories", ItemNode, Document);
                    foreach (Category Current in ItemProcessing.Item.Categories) AddCategory(Current, CategoriesNode, Document);
                }

                if (ItemProcessing.Item.Enclosure != null) {
                    XmlElement EnclosureNode = AddElement("Enclosure", ItemNode, Document);
                    AddElement("URL", ItemProcessing.Item.Enclosure.Url, EnclosureNode, Document);
                    // Length is a ulong, so a length of 0 is still written.
                    AddElement("Length", ItemProcessing.Item.Enclosure.Length, EnclosureNode, Document);
                    AddElement("Type", ItemProcessing.Item.Enclosure.Type, EnclosureNode, Document);
                }

                if (ItemProcessing.Item.GUID != null) {
                    XmlElement GuidNode = AddElement("GUID", ItemNode, Document);
                    AddElement("Value", ItemProcessing.Item.GUID.Value, GuidNode, Document);
                    // IsPermaLink is a bool and is always written, as "True" or "False", whenever
                    // a GUID is present.
                    AddElement("IsPermaLink", ItemProcessing.Item.GUID.IsPermaLink, GuidNode, Document);
                }

                if (ItemProcessing.Item.Source != null) {
                    XmlElement SourceNode = AddElement("Source", ItemNode, Document);
                    AddElement("Value", ItemProcessing.Item.Source.Value, SourceNode, Document);
                    AddElement("URL", ItemProcessing.Item.Source.Url, SourceNode, Document);
                }
            }

            // Transformation
            string ResourceName;
            // Picks the embedded stylesheet by version. A Version that was never set, and so is
            // null, falls through to the 2.0 stylesheet.
            if (Version == RssVersion.v20) ResourceName = "Alriren.RssMaster.RSS20.xslt";
            else if (Version == RssVersion.v091) ResourceName = "Alriren.RssMaster.RSS091.xslt";
            else ResourceName = "Alriren.RssMaster.RSS20.xslt";

            // The resource name must match the embedded file's manifest name, which includes the
            // default namespace.
            XmlTextReader XsltSource = new XmlTextReader(GetType().Assembly.GetManifestResourceStream(ResourceName));
            XslTransform Transform = new XslTransform();
            Transform.Load(XsltSource);
            XsltSource.Close();
            MemoryStream Output = new MemoryStream();
            // The transform output is written to memory and then reparsed, so the caller gets a
            // standalone document built from the stylesheet's result.
            Transform.Transform(Document, null, Output);
            // The stream is rewound so that Load reads from the start instead of the end of what
            // was written.
            Output.Seek(0, SeekOrigin.Begin);
            XmlDocument FinalDocument = new XmlDocument();
            FinalDocument.Load(Output);
            return FinalDocument;
        }

        /// <summary>
        /// Generates an RSS file in a String object.
        /// </summary>
        /// <returns>A String object containing RSS data.</returns>
        public string GenerateAsString() {
            // Serialises the transformed document. Any XML declaration is kept only if the
            // stylesheet output contains one.
            return Generate().OuterXml;
        }

        /// <summary>
        /// Passed to ItemProcessing once per row. The handler may replace Item or change its
        /// fields; whatever Item holds after the call is what gets written.
        /// </summary>
        public class ItemProcessingArgs {
            /// <summary>
            /// Current item of the data source to process fields from.
            /// </summary>
            public System.Data.DataRow DataItem;

            /// <summary>
            /// Item that will be added to the XmlDocument.
            /// </summary>
            public Item Item;

            public ItemProcessingArgs(DataRow DataItem) {
                this.DataItem = DataItem;
                this.Item = new Item();
            }
        }

        /// <summary>
        /// Signature for handlers of the ItemProcessing event.
        /// </summary>
        public delegate void OnItemProcessing(object sender, ItemProcessingArgs e);
    }
}
