/*
 * Wraps one feed item as a naming container so that the item template instantiated inside it can
 * bind to that item's fields through Container expressions. Each read-only property returns the
 * matching field of the item passed to the constructor. RSSFetcherControl creates one for each
 * item when only an item template is set, or for each odd-numbered item when both item templates
 * are set.
 */
using System.Web.UI;

namespace Bellano.RssFetcher
{
    public class ItemContainer : System.Web.UI.Control, INamingContainer
    {
        private RssItemStruct _item;
        public ItemContainer(RssItemStruct item)
        {
            _item = item;
        }

        public string Title
        {
            get
            {
                return _item.title;
            }
        }

        public string Link
        {
            get
            {
                return _item.link;
            }
        }

        public string Description
        {
            get
            {
                return _item.description;
            }
        }
        public string PlainDesc
        {
            get
            {
                return _item.PlainDesc;
            }
        }

        public string PubDate
        {
            get
            {
                return _item.pubdate;
            }
        }

        public string Tag
        {
            get
            {
                return _item.tag;
            }
        }

        public string Enc
        {
            get
            {
                return _item.enc;
            }
        }

    }
}
