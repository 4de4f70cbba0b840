using System;

namespace Alriren.RssMaster {
    /// <summary>
    /// Defines a category that the parent item belongs to.
    /// </summary>
    public class Category {
        /// <summary>
        /// The name of the category.
        /// </summary>
        public string Name;

        /// <summary>
        /// A URL that identifies a categorization taxonomy.
        /// </summary>
        public Uri Domain;

        public Category() {
        }

        public Category(string Name) {
            this.Name = Name;
        }

        /// <summary>
        /// The Domain is written as an attribute only when Name is also set.
        /// </summary>
        public Category(string Name, Uri Domain) {
            this.Name = Name;
            this.Domain = Domain;
        }
    }

    /// <summary>
    /// Specifies a web service that supports the rssCloud interface.
    /// </summary>
    public class Cloud {
        /// <summary>
        /// The domain of the cloud.
        /// </summary>
        public Uri Domain;

        /// <summary>
        /// The port number to connect to.
        /// </summary>
        public int Port;

        /// <summary>
        /// The path of the web service.
        /// </summary>
        public string Path;

        /// <summary>
        /// The procedure to call to request that the cloud handle notifications.
        /// </summary>
        public string RegisterProcedure;

        /// <summary>
        /// The protocol to use.
        /// This can specify a protocol like XML-RPC or SOAP, but it may also be http-post or soap.
        /// </summary>
        public string Protocol;

        public Cloud() {
        }

        /// <summary>
        /// Port is an int, and a value of 0 is treated as unset, so that element is left out of the
        /// output.
        /// </summary>
        public Cloud(Uri Domain, int Port, string Path, string RegisterProcedure, string Protocol) {
            this.Domain = Domain;
            this.Port = Port;
            this.Path = Path;
            this.RegisterProcedure = RegisterProcedure;
            this.Protocol = Protocol;
        }
    }

    /// <summary>
    /// Specifies a GIF, JPEG or PNG image that can be displayed with the channel.
    /// </summary>
    public class Image {
        /// <summary>
        /// The URL of a GIF, JPEG or PNG image that represents the channel.
        /// </summary>
        public Uri Url;

        /// <summary>
        /// Describes the image.
        /// </summary>
        public string Title;

        /// <summary>
        /// The URL of the site.
        /// </summary>
        public Uri Link;

        /// <summary>
        /// The width of the image.
        /// </summary>
        public int Width;

        /// <summary>
        /// The height of the image.
        /// </summary>
        public int Height;

        /// <summary>
        /// Text that is included in the TITLE attribute of the link formed around the image in the HTML rendering.
        /// </summary>
        public string Description;

        public Image() {
        }

        public Image(Uri Url, string Title, Uri Link) {
            this.Url = Url;
            this.Title = Title;
            this.Link = Link;
        }

        /// <summary>
        /// Width and Height of 0 are left out of the output, so the three-argument constructor
        /// produces no size elements.
        /// </summary>
        public Image(Uri Url, string Title, Uri Link, int Width, int Height, string Description) {
            this.Url = Url;
            this.Title = Title;
            this.Link = Link;
            this.Width = Width;
            this.Height = Height;
            this.Description = Description;
        }
    }

    /// <summary>
    /// Specifies a text input box that can be displayed with the channel.
    /// </summary>
    public class TextInput {
        /// <summary>
        /// The label of the Submit button in the text input area.
        /// </summary>
        public string Title;

        /// <summary>
        /// Explains the text entry area.
        /// </summary>
        public string Description;

        /// <summary>
        /// The name of the text object in the text input area.
        /// </summary>
        public string Name;

        /// <summary>
        /// The URL of the CGI script that processes text input requests.
        /// </summary>
        public Uri Link;

        public TextInput() {
        }

        public TextInput(string Title, string Description, string Name, Uri Link) {
            this.Title = Title;
            this.Description = Description;
            this.Name = Name;
            this.Link = Link;
        }
    }

    /// <summary>
    /// Describes a media object that is attached to the item.
    /// </summary>
    public class Enclosure {
        /// <summary>
        /// Where the enclosure is located.
        /// </summary>
        public Uri Url;

        /// <summary>
        /// How big it is in bytes.
        /// </summary>
        public ulong Length;

        /// <summary>
        /// What its type is, this should be a standard MIME type.
        /// </summary>
        public string Type;

        public Enclosure() {
        }

        /// <summary>
        /// Length is measured in bytes. Because it is a ulong rather than an int, a length of 0 is
        /// not skipped and is still written.
        /// </summary>
        public Enclosure(Uri Url, ulong Length, string Type) {
            this.Url = Url;
            this.Length = Length;
            this.Type = Type;
        }
    }

    /// <summary>
    /// A string that uniquely identifies the item.
    /// </summary>
    public class GUID {
        /// <summary>
        /// Inner value.
        /// </summary>
        public string Value;

        /// <summary>
        /// Indicates if the value is a permalink.
        /// </summary>
        public bool IsPermaLink;

        public GUID() {
        }

        public GUID(string Value) {
            this.Value = Value;
        }

        /// <summary>
        /// IsPermaLink defaults to false in the other constructors and is always written.
        /// </summary>
        public GUID(string Value, bool IsPermaLink) {
            this.Value = Value;
            this.IsPermaLink = IsPermaLink;
        }
    }

    /// <summary>
    /// The RSS channel that the item came from.
    /// </summary>
    public class Source {
        /// <summary>
        /// The value is used as text for the element.
        /// </summary>
        public string Value;

        /// <summary>
        /// Its URL points to the RSS feed for the channel from which the item came.
        /// </summary>
        public Uri Url;

        public Source() {
        }

        /// <summary>
        /// Both Value and Url are optional; a null one is simply left out of the output.
        /// </summary>
        public Source(string Value, Uri Url) {
            this.Value = Value;
            this.Url = Url;
        }
    }

    /// <summary>
    /// An item in an RSS feed.
    /// </summary>
    public class Item {
        /// <summary>
        /// The title of the item.
        /// </summary>
        public string Title;

        /// <summary>
        /// The URL of the item.
        /// </summary>
        public Uri Link;

        /// <summary>
        /// The item synopsis.
        /// </summary>
        public string Description;

        /// <summary>
        /// Email address of the author of the item.
        /// </summary>
        public string Author;

        /// <summary>
        /// URL of a page for comments relating to the item.
        /// </summary>
        public Uri Comments;

        /// <summary>
        /// Where the enclosure is located, how big it is, and what its type is.
        /// </summary>
        public Enclosure Enclosure;

        /// <summary>
        /// A string that uniquely identifies the item.
        /// </summary>
        public GUID GUID;

        /// <summary>
        /// Specifies a category that the item belongs to.
        /// </summary>
        public CategoryCollection Categories = new CategoryCollection();


        /// <summary>
        /// Indicates when the item was published.
        /// </summary>
        public DateTime PubDate;

        /// <summary>
        /// The RSS channel that the item came from.
        /// </summary>
        public Source Source;
    }
}
