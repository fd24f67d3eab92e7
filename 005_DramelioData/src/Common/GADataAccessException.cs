using System;

namespace Dramelio.Data.Common
{
	/// <summary>
	/// Exception raised by the data access layer.
	/// </summary>
	[Serializable]
	public class GADataAccessException : System.ApplicationException
	{
		public GADataAccessException()
		{ }

		public GADataAccessException(string msg)
			: base(msg)
		{ }

		/// <summary>
		/// Keeps the underlying failure available as the inner exception.
		/// </summary>
		public GADataAccessException(string msg, Exception innerExpection)
			: base(msg, innerExpection)
		{ }
	}
}
