/*
 * Declares an empty public class holding only a parameterless constructor.
 */
namespace Dramelio.Reports
{
  using Dramelio.Common;
  using Dramelio.Data;
  using Dramelio.Data.Common;
  using Dramelio.Data.Tools;

  using System.CodeDom.Compiler;

  public class ReporteSQLViewer
  {
    

    public ReporteSQLViewer()
    {}
  }
}
