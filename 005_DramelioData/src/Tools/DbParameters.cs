/*
 * Gives a list of DBParameter items its own collection type.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

namespace Dramelio.Data.Tools
{
    public class DBParameters : List<DBParameter>
    {
    }
}
