/*
 * Typed list of Category objects built on CollectionBase; the name-based Add overloads construct a
 * Category, store it through the single-object Add and return it so callers can keep working with
 * it.
 */
namespace Alriren.RssMaster
{
	public class CategoryCollection : System.Collections.CollectionBase
    {
        public void Add(Category Category)
        {
            List.Add(Category);
        }

        /// <summary>
        /// Returns the same instance that was stored.
        /// </summary>
        public Category Add(string Name)
        {
            Category Category = new Category(Name);
            Add(Category);
            return Category;
        }

        public Category Add(string Name, System.Uri Domain)
        {
            Category Category = new Category(Name, Domain);
            Add(Category);
            return Category;
        }

        public void Remove(Category Category)
        {
            List.Remove(Category);
        }

        public Category this[int Index]
        {
            get
            {
                // The cast holds because every Add overload inserts only Category values.
                return (Category)List[Index];
            }
        }
    }
}
