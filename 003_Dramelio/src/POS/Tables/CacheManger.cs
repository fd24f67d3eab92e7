/*
 * Holds one process-wide dictionary of named objects that every instance shares; ResetCache swaps
 * in a new empty dictionary, so references taken earlier from Objs keep the old contents.
 */
using System.Windows.Forms;
using System.Collections.Generic;

namespace Dramelio.POS.Tables
{
    public class CacheManger
    {
        private static Dictionary<string, object> _object = new Dictionary<string, object>();
        public static Dictionary<string, object> Objs
        {
            get
            {
                return _object;
            }
        }

        public void ResetCache()
        {
            _object = new Dictionary<string, object>();
        }
    }
}
