/*
 * Builds a parameterized SQL query that returns the IDs of rows in the Cases table matching
 * whichever search parameters the caller has set. GetSQL first resets the stored condition text
 * and parameter list. It then calls AppendCond once for each set field, which joins the clauses
 * with "and", writes the operator for the compare type and records a SqlParameter for each
 * placeholder. The collected parameters go into the caller's list. A set ClientInfo adds an
 * AddressBook join and a condition built by AddressBook.GetSearchSQL. JobCaseSearchRet carries an
 * error message, cases and invoices back to the caller.
 */
using System;
using System.Collections;
using System.Data.SqlClient;
using System.Web;
using Dramelio.Data.Search;
using  Dramelio.Data;
using Dramelio.Common;
using Dramelio.Invoices;
using Dramelio.API;
namespace Dramelio.Order
{
    #region SearchJobCases
    public class JobCaseSearchParms
    {
        public SearchParameter<int> CaseID = new SearchParameter<int>("CaseID", null, DbFieldCompareType.Equal);

        public SearchParameter<int> ClientID = new SearchParameter<int>("ClientID", null, DbFieldCompareType.Equal);
        /// <summary>
        /// The empty field name is never used: GetSQL casts this value to AddressBook and builds
        /// its condition through AddressBook.GetSearchSQL instead of AppendCond.
        /// </summary>
        public SearchParameter<int> ClientInfo = new SearchParameter<int>("", null, DbFieldCompareType.Equal);
        
        public SearchParameter<DateTime> CloseDate = new SearchParameter<DateTime>("CloseDate", null, DbFieldCompareType.Equal);
        public SearchParameter<int> CreatorID = new SearchParameter<int>("CreatorID", null, DbFieldCompareType.Equal);
        public SearchParameter<int> EmployeeID = new SearchParameter<int>("", null, DbFieldCompareType.Equal);
        public SearchParameter<DateTime> OpenDate = new SearchParameter<DateTime>("OpenDate", null, DbFieldCompareType.Equal);

        public SearchParameter<CaseSource> Source = new SearchParameter<CaseSource>("Source", null, DbFieldCompareType.Equal);
        public SearchParameter<CaseStatus> Status = new SearchParameter<CaseStatus>("Status", null, DbFieldCompareType.Equal);
        
        
        
      
        /// <summary>
        /// Holds the WHERE clause without the keyword itself; GetSQL clears it and sParms on entry,
        /// so each call reflects only the current parameter values.
        /// </summary>
        string _SelCond = "";
        System.Collections.ArrayList sParms = new System.Collections.ArrayList();


        /// <summary>
        /// Writes the value into the clause as raw text and records no SqlParameter.
        /// </summary>
        public void AppendCond(string fldName, object value, DbFieldCompareType type)
        {
            this.AppendCond(fldName, value, type, null);

        }
        public void AppendCond(string fldName, object value, DbFieldCompareType type, object ParmeterValue)
        {

            // Joins the second and later conditions with "and", so setting CaseID and Status gives
            // roughly "CaseID = @CaseID and Status = @Status".
            if (string.IsNullOrEmpty(_SelCond) == false)
            {
                _SelCond += " and  ";
            }

            _SelCond +=" "+ fldName;
            // NotLesserThen writes ">" and NotGreaterThen writes "<". All three Like kinds write
            // the same keyword and add no wildcard, so any wildcard has to be in the parameter
            // value.
            switch (type)
            {
                case DbFieldCompareType.Equal:
                    _SelCond += " =";
                    break;
                case DbFieldCompareType.NotEqual:
                    _SelCond += " <>";
                    break;
                case DbFieldCompareType.NotLesserThen:
                    _SelCond += " >";
                    break;
                case DbFieldCompareType.NotGreaterThen:
                    _SelCond += " <";
                    break;
                case DbFieldCompareType.LeftLike:
                    _SelCond += " Like ";
                    break;
                case DbFieldCompareType.RightLike:
                    _SelCond += " Like ";
                    break;
                case DbFieldCompareType.Likely:

                    _SelCond += " Like ";
                    break;
            }


            _SelCond += " " + value;



            // A parameter is recorded only when the value text contains "@" and a parameter value
            // was passed; that value text becomes the parameter name.
            if (value.ToString().IndexOf("@") != -1 && ParmeterValue != null)
            {


                sParms.Add(new SqlParameter(value.ToString(), ParmeterValue));


            }


        }
        /// <summary>
        /// If parms is null and any parameters were collected, a new list is created; otherwise the
        /// new parameters are appended to the existing entries.
        /// </summary>
        public string GetSQL(ref System.Collections.ArrayList parms)
        {
            sParms = new System.Collections.ArrayList();
            _SelCond = "";
            string sql = "Select Cases.ID from Cases ";
            string TableRef = "";

            string clientCondition;


            if (this.CaseID.Value != null)
            {
                AppendCond(" CaseID ", "@CaseID", this.CaseID.CompareType, this.CaseID.Value);
            }




            if (this.ClientID.Value != null)
            {
                AppendCond(" clientid ", "@ClientID", this.ClientID.CompareType, this.ClientID.Value);


            }



            if (this.Status.Value != null)
            {
                AppendCond(" Status ", "@Status", this.Status.CompareType, this.Status.Value);
            }


            if (this.Source.Value != null)
            {
                AppendCond(" Source ", "@Source", this.Source.CompareType, this.Source.Value);
            }


            if (this.OpenDate.Value != null)
            {
                AppendCond(" OpenDate ", "@OpenDate", this.OpenDate.CompareType, this.OpenDate.Value);
            }


            if (this.CloseDate.Value != null)
            {
                AppendCond(" CloseDate ", "@CloseDate", this.CloseDate.CompareType, this.CloseDate.Value);
            }


            if (this.CreatorID.Value != null)
            {
                AppendCond(" CreatorID ", "@CreatorID", this.CreatorID.CompareType, this.CreatorID.Value);
            }


            // Copies the parameters before the ClientInfo step, because GetSearchSQL adds its own
            // parameters straight into parms.
            if (sParms.Count > 0)
            {
                if (parms == null)
                {
                    parms = new System.Collections.ArrayList();
                }
                parms.AddRange(sParms);
            }


            if (this.ClientInfo.Value != null)
            {
                // Links each case to AddressBook rows whose ItemID equals the case's ClientID and
                // whose ItemType and Type are both 0.
                TableRef += " Inner Join    AddressBook On AddressBook.ItemID = Cases.ClientID And Addressbook.ItemType =0 And AddressBook.Type=0 ";
                clientCondition =null; 
                AddressBook searchValue = (AddressBook)this.ClientInfo.Value;
               AddressBook.GetSearchSQL(ContactInfoType.Client, searchValue, this.ClientInfo.CompareType, ref parms, ref clientCondition);
                if (string.IsNullOrEmpty(_SelCond) == false)
                {
                    _SelCond += " and ";
                }
                _SelCond += clientCondition;
            }


            // WHERE is added only when some condition exists, so with no parameters set the query
            // returns every case ID.
            return sql + TableRef + (string.IsNullOrEmpty(_SelCond) ? "" : " Where " + _SelCond);
        }
        public SqlParameter[] GetParms()
        {
            SqlParameter[] sParms = null;

            return sParms;
        }
    }
    public class JobCaseSearchRet
    {
        public string ErroMsg;
        public JobCaseCollection Cases;
        public InvoiceCollection Invoices;
    }
    #endregion


}
