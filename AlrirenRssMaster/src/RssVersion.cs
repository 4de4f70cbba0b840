/*
 * Holds the two RSS versions RssGenerator.Version accepts; setting any other value there throws
 * NotSupportedException.
 */
using System;

namespace Alriren.RssMaster {
    public class RssVersion {
        /// <summary>
        /// Version 0.91
        /// </summary>
        public static Version v091 = new Version(0, 91);

        /// <summary>
        /// Version 2.0
        /// </summary>
        public static Version v20 = new Version(2, 0);
    }
}
