/*
 * Job case bound to a POS table, with its table and table name read-only.
 */
using Dramelio.Interfaces;

namespace Dramelio.POS.Tables
{
    public interface IPOSOrder : IJobCase 
    {
        Table Table { get; }       
        string TableName { get;}
    }
}
