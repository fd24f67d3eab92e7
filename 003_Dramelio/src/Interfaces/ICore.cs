/*
 * Type-keyed lookup: Get<T> returns an instance for the requested type.
 */
namespace Dramelio.Interfaces
{
    public interface ICore
    {
        T Get<T>();
    }
}
