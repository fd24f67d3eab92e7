/*
 * Creator ID and creation time, both read-only through this interface.
 */
using System;

namespace Dramelio.Interfaces
{
    public interface ICreation
    {
        int CreateByID { get; }
        DateTime CreateDate { get; }
    }
}
