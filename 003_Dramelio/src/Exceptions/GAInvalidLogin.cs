/*
 * Login-failure exception whose message and HResult both come from the InvalidLoginType reason
 * passed in.
 */
using System;

namespace Dramelio.Exceptions
{
	public class GAInvalidLogin : System.ApplicationException
	{
		public enum InvalidLoginType
		{
			NoUserLoggedIn = 5000001,
			InvalidLoginCredintail = 5000002 ,
			InactiveEmployee = 5000003 ,
            InvalidCompanyID = 5000004 
		}

		public GAInvalidLogin(InvalidLoginType  type ):base(GetErrorMessage(type))
		{
			// Callers can read the reason back from HResult, so InactiveEmployee gives 5000003.
			this.HResult = (int)type ;
		}

		internal static  string GetErrorMessage(InvalidLoginType Type)
		{
			switch (Type )
			{
				case InvalidLoginType.NoUserLoggedIn:
					return"No User Logged In ";
				case InvalidLoginType.InvalidLoginCredintail:
					return"Invalid Login Credintail";
				case InvalidLoginType.InactiveEmployee:
					return"Inactive Employee";
                case InvalidLoginType.InvalidCompanyID:
					return"Company ID Is Not Set ";
				// Values outside the enum, such as a cast integer, get this generic message.
				default:
					return"Invalid Error Code";
			}
		}
	}
}
