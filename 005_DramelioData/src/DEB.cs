/*
 * Writes tagged debug lines and a command's parameter list to the debug output, and the string
 * fields are category tags passed to Print.
 */
using System.Diagnostics;
using System.Text;
using Dramelio.Data;

public static class DEB
{
    static public string SQLReader = "SQLReader";
    static public string SQLExec = "SQLExec";
    static public string SQlScaller = "SQLScal";
    static public string SQLFill = "SQLFill";

    [Conditional("DEBUG")]
    public static void Print(string category, string tobeprinted)
    {
        Debug.Print("[{0}] {1}", category, tobeprinted);
    }
    [Conditional("DEBUG")]
    public static void PrintParms(DataCon dataCon)
    {
        StringBuilder result = new StringBuilder();
        // Each parameter prints as "name = value, ", e.g. "@id = 5, @name = x, ", and the trailing
        // separator is kept.
        foreach (System.Data.SqlClient.SqlParameter parm in dataCon.Parameters)
        {
            result.Append(string.Format("{0} = {1}, ", parm.ParameterName, parm.Value));
        }
        Debug.Print(result.ToString());
    }
}
