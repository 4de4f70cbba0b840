/*
 * Declares an empty class with only a parameterless constructor and no state.
 */
namespace RssFetcher
{
	public class RssFetcherStub
	{
		public RssFetcherStub()
		{
		}
	}
}
