using Dramelio.Data;
using Dramelio.Exceptions;
using System.Windows.Forms;
using Microsoft;
using Microsoft.VisualBasic.Devices;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using Dramelio.Common;

namespace Dramelio.Templates
{
	/// <summary>
	/// Managing text sizes
	/// </summary>
	/// <remarks></remarks>
	
	public class PrinterTextSizeHandler
	{
		
		
		
	}
	
}
