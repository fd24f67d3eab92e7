using System;
using System.Collections.Generic;
using Dramelio.Financial;
using Dramelio.Data.Tools;
using Dramelio.Data;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Common.SQLS;

namespace Dramelio.Financial
{
    public class Agencies : List<Agency>
    {
         /// <summary>
         /// Condition may carry its own "where" or be a bare predicate, which is joined with " and " to
         /// the company filter; a blank condition loads with no other filter. Condition must not be null,
         /// since it is trimmed first.
         /// </summary>
         public  void Load( string  Condition)
        {
            string Query =  "Select * from Agencies where " + Sqls.CompanyConstraint;


            if (!string.IsNullOrEmpty(Condition.Trim()))
            {
                if (Condition.ToLower().IndexOf("where ") == -1)
                    Query = Query + " and " + Condition;
                else
                    Query = "Select * from Agencies " + Condition + " and " + Sqls.CompanyConstraint;

            }


             using (var DataReader = DbTools.ExecuteReader(Query , null, DataCon.ConnectionString))
            {
                while (DataReader.Read())
                {
                    Agency ag = new Agency();
                    ag.Fill(DataReader);
                    base.Add(ag);
                    
                }
            }


        }

         public static  Agencies GetAgency(AgencyType Type)
         {
             Agencies AgenciesResult = new Agencies();
             AgenciesResult.Load(" Type=" + (int)Type); 

             return AgenciesResult;

         }
    }
}
