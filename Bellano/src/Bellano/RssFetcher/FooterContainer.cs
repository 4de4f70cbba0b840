/*
 * Exposes feed-level data to a footer template. Each property reads FeedStruct from the owning
 * control when it is evaluated, so binding only sees feed data after CreateChildControls has
 * filled that struct. LastFetchTime uses the parameterless ToString of the fetch time.
 */
using System.Web.UI;

namespace Bellano.RssFetcher
{
    public class FooterContainer : System.Web.UI.Control, INamingContainer
    {
        private RSSFetcherControl parent;
        public FooterContainer(RSSFetcherControl parent)
        {
            this.parent = parent;
        }

        public string Title
        {
            get
            {
                return parent.FeedStruct.title;
            }
        }

        public string Link
        {
            get
            {
                return parent.FeedStruct.link;
            }
        }

        public string Description
        {
            get
            {
                return parent.FeedStruct.description;
            }
        }

        public string LastFetchTime
        {
            get
            {
                return parent.FeedStruct.last_fetch.ToString();
            }
        }
    }
}
