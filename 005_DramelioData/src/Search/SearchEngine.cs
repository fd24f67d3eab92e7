using System;
using Dramelio.Data.Tools;
using System.Collections;
using System.Collections.Generic;
using System.Data;

namespace Dramelio.Data.Search
{
    /// <summary>
    /// Performs a secure select query with paramorized base on the search critria
    /// </summary>
	public class SearchEngine : SearchCritria 
	{

        private readonly Dictionary<string, Parameter> _searchParameters = new Dictionary<string, Parameter>();
        private ArrayList _extendedParms;

        private ArrayList ExtendedParms
        {
            get
            {
                if (_extendedParms == null)
                    _extendedParms = new ArrayList();
                return _extendedParms;
            }

        }

        /// <summary>
        /// Adds a parameter with / without join base on joined table name 
        /// </summary>
        /// <param name="FieldName">Field Name in the database</param>
        /// <param name="tableName">Van be base table name or join table name</param>
        /// <param name="value">The value in search (default == )</param>
        /// <param name="value2">used if between , added to the Value1</param>
        /// <param name="CompareType">Types of value comparism</param>
        public void AddParameter(string FieldName, string tableName, object value1,object value2 , DbFieldCompareType CompareType)
        {
            if (value1 == null)
                return;
            tableName = tableName.Trim().ToLower();
            FieldName = FieldName.Trim().ToLower();

            Parameter parm = new Parameter(FieldName, value1, CompareType );
            if (value2 != null)
                parm.Value2 = value2;
            //Joins parameters
            if (Joins.ContainsKey(tableName))
            {
                parm.BeginOperator = OperatorType.And;
                parm.TableAlias = Joins[tableName].TableAlias;
                Joins[tableName].Parameters.Add(parm);
            }
            else
            {
                //Base table parameters
                if (tableName == BaseTableName.Trim().ToLower())
                    parm.TableAlias = BaseTableAlias;
                _searchParameters.Add(FieldName.ToLower().Trim(), parm);
            }
        }

        public void AddCondition(string computeFieldName,string parmName , object value1 , DbFieldCompareType CompareType )
        {
            AddCondition(computeFieldName,parmName , value1,null , CompareType );
        }
        public void AddCondition(string computeFieldName, string parmName, object value1, object value2,   DbFieldCompareType CompareType)
        {
            computeFieldName = computeFieldName.Trim().ToLower();
            Parameter parm = new Parameter(computeFieldName, value1, CompareType);
            if (value2 != null)
                parm.Value2 = value2;
            parm.setValues(computeFieldName, parmName, CompareType );
            _searchParameters.Add(computeFieldName.ToLower().Trim(), parm);
                
            
        }

        public void AddCondition(string condition)
        {
            this.AddCondition(condition, null);
        }

        public void AddCondition(string condition, IDataParameter[] parms)
        {
            this._conditions += condition;
            if (parms != null)
            {
                foreach (IDataParameter parm in parms)
                    ExtendedParms.Add(parm);
            }
        }

        /// <summary>
        /// Adds a parameter with / without join base on joined table name 
        /// </summary>
        /// <param name="FieldName">Field Name in the database</param>
        /// <param name="tableName">Van be base table name or join table name</param>
        /// <param name="value">The value int search (default == )</param>
        /// <param name="CompareType">Types of value comparism</param>
        public void AddParameter(string FieldName, string tableName, object value , DbFieldCompareType CompareType)
        {
            AddParameter(FieldName , tableName , value,null , CompareType );
        }


        private Parameter GetField( string fieldName)
        {
            foreach(KeyValuePair<string,JoinClause> item in  Joins )
            {
                foreach ( Parameter par in  item.Value.Parameters)
                {

                    if (par.FieldName.Trim().ToLower() == fieldName.Trim().ToLower())
                        return par;
                }
            }
            return null;
        }

        #region Special Fields

        /// <summary>
        /// For Adding special column pre defined ex 'sum(amount) amountsum , sum(qty) qtysum' , must consist of fields with there sql alias
        /// </summary>
        /// <param name="specialSelect">SQL compatible</param>
        public void AddFields(string specialSelect)
        {
            AddFields(specialSelect,null ,null ); 
        }

        /// <summary>
        /// Add fields retrieving with ',' delimiter with there taable name
        /// </summary>
        /// <param name="colndelimFields">Columns to be added to the select seperated by ', '. ex 'name,lname'</param>
        /// <param name="fTableName">FieldTable Names</param>
        public void AddFields(string colndelimFields ,string fTableName  )
        {
            if (fTableName == null && fTableName == null)
                _extendedSelect = colndelimFields;  
            else
                AddFields(colndelimFields,fTableName ,"");
        }

        /// <summary>
        /// Add Fields and use an alias for the field table instead of its name
        /// </summary>
        /// <param name="colndelimFields">Columns to be added to the select seperated by ', '. ex 'name,lname'</param>
        /// <param name="fTableName">FieldTable Names</param>
        /// <param name="fTableAlias">used instead of table name in query / must map with join table names</param>
        public void AddFields(string colndelimFields ,string fTableName , string fTableAlias )
        {

            if (fTableName == null && fTableName == null)
            {
                _extendedSelect = colndelimFields;
            }
            else
            {
                string[] fields = colndelimFields.Split(new char[] { Convert.ToChar(",") }, StringSplitOptions.RemoveEmptyEntries);
                AddFields(fields, fTableName, fTableAlias);
            }
        }
        
        internal List<Parameter> SelectFields
        {
            get { return _selectFields; }
            set { _selectFields = value; }
        }
        private List<Parameter> _selectFields = new List<Parameter>();
        /// <summary>
        /// Adds selected field from search with '*'
        /// </summary>
        /// <param name="Fields">Field array Selected</param>
        /// <param name="fTableName">Table name of the fields in the base table or joins</param>
        /// <param name="fTableAlias">Table alias in query </param>
        public void AddFields(string[] Fields, string fTableName, string fTableAlias)
        {
            for (int i = 0; i < Fields.Length; i++)
            {
                if (Fields[i] != "")
                {
                    Parameter fieldObj = new Parameter(Fields[i]);
                    if (fTableAlias != "")
                        fieldObj.TableAlias = fTableAlias;
                    else
                        fieldObj.TableAlias = fTableName;
                    
                    this._selectFields.Add(fieldObj);
                }
            }
        }


        #endregion 

        #region Join Fields


        /// <summary>
        /// for Assigning Join Table and related table , must be mapped with base select no checks were made
        /// </summary>
        /// <param name="joinTableName">Table name of the Joining Table</param>
        /// <param name="joinTableAlias">Join Alias to be anounced in the select statment</param>
        /// <param name="type">Type of join to be performed </param>
        /// <param name="JoinBase">Join condition that should based on and equal operator only</param>
        public void AddJoin(string joinTableName, string joinTableAlias, TableJoinType type , string JoinBase )
        {
            AddJoin(joinTableName, joinTableAlias, type, JoinBase, "");
      }
        
      /// <summary>
        /// for Assigning Join Table and related table , must be mapped with base select no checks were made
        /// </summary>
        /// <param name="joinTableName">Table name of the Joining Table</param>
        /// <param name="joinTableAlias">Join Alias to be anounced in the select statment</param>
        /// <param name="type">Type of join to be performed </param>
        /// <param name="JoinBase">Join condition that should based on and equal operator only</param>
        /// <param name="Condition">Adds a condition line for a join ex mst.id != is not working , <> operator is working</param>
        public void AddJoin(string joinTableName , string joinTableAlias , TableJoinType type , string JoinBase , string Condition)
        {
            
            JoinBase = JoinBase.ToLower().Trim();
            if (JoinBase.StartsWith("on "))
                JoinBase = JoinBase.Substring(3);
            Condition = Condition.Trim();
            if (JoinBase.IndexOf("=") == -1)
                throw new Exception("Couldn't detect the base join , There must be at least on condition in joining tables " );
            if (JoinBase.IndexOf("=") != JoinBase.LastIndexOf("="))
                throw new Exception("Couldn't detect the base join , Multiplie Equal Operators in the base join statment is not allowed");
            string[] fields = JoinBase.Split(new char[] { Convert.ToChar("=") }, StringSplitOptions.RemoveEmptyEntries );
            if (fields.Length < 2)
                throw new Exception("Couldn't detect the base join , Less then on assigment is not allowed");
            Parameter JoinBaseParm = new Parameter(fields[0] ,"", fields[1],  DbFieldCompareType.Equal );
            if (fields[1].IndexOf(DbLayerConstant.ParmApprev) != -1)
            {
                 JoinBaseParm.setValues(fields[0], fields[1].Trim(), DbFieldCompareType.Equal);
                 JoinBaseParm.Value = null;
                 JoinBaseParm.ValueType = ParameterType.ToParameter;
            }
            else
                JoinBaseParm.ValueType = ParameterType.ToField;
            this.AddJoin(joinTableName, joinTableAlias, type, new Parameter[] { JoinBaseParm });
            if (Condition != "")
            {
                Parameter condParm = this.ParseParmeterString(Condition);
                condParm.BeginOperator = OperatorType.And;
                Joins[joinTableName.Trim().ToLower()].Parameters.Add(condParm);
                
            }
        }

        private Parameter ParseParmeterString(string input)
        {
            int i = 0;
            DbFieldCompareType compType = DbFieldCompareType.Equal;
            string operatorValue = "=";
            Parameter parm =null ;
            if (input.ToLower().IndexOf("isnull") != -1 && input.IndexOf("<>") != -1)
            {
                compType = DbFieldCompareType.IsNotDbNull;
                operatorValue = "isnull";
                i = input.IndexOf("<>");
            }
            else if (input.ToLower().IndexOf("isnull") != -1 && input.IndexOf("=") != -1)
            {
                compType = DbFieldCompareType.IsDbNull;
                operatorValue = "isnull";
                i = input.IndexOf("=");
            }
            else
            {
                i = input.IndexOf("=");
                if (i != -1)
                {
                    compType = DbFieldCompareType.Equal;
                    operatorValue = "=";
                }
                else
                {
                    i = input.IndexOf("<>");
                    if (i != -1)
                    {
                        compType = DbFieldCompareType.Notequal;
                        operatorValue = "<>";
                    }
                    else
                    {
                        i = input.IndexOf(">");
                        if (i != -1)
                        {
                            compType = DbFieldCompareType.GreaterThen;
                            operatorValue = ">";
                        }
                        else
                        {
                            i = input.IndexOf("<");
                            if (i != -1)
                            {
                                compType = DbFieldCompareType.LessThen;
                                operatorValue = "<";
                            }
                            else
                            {
                                i = input.ToLower().IndexOf("like");
                                if (i != -1)
                                {
                                    compType = DbFieldCompareType.Contains;
                                    operatorValue = input.Substring(i, 4);
                                }
                                else
                                {
                                    i = input.ToLower().IndexOf("between");
                                    if (i != -1)
                                    {
                                        compType = DbFieldCompareType.Between;
                                        operatorValue = input.Substring(i, 7);
                                    }

                                }
                            }
                        }
                    }
                }
            }
            string fieldName = "";
            if ( compType != DbFieldCompareType.IsDbNull && compType != DbFieldCompareType.IsNotDbNull )
            { 
                fieldName = input.Substring(0, i);
                parm = new Parameter(fieldName, null, compType);
                 fieldName = input.Replace(fieldName , "").Replace(operatorValue , "");
                if (fieldName.IndexOf(DbLayerConstant.ParmApprev) != -1)
                {
                    parm.setValues(parm.FieldName, fieldName.Trim(), compType);
                    parm.ValueType = ParameterType.ToParameter;
                }
                else
                {
                    parm.Value = fieldName.Trim();
                    parm.ValueType = ParameterType.ToValue; 
                }
            }
            else
            {
                fieldName = input.Substring(0, i);
                if (fieldName.ToLower().IndexOf("isnull") != -1)
                    fieldName = input.Substring(i + (compType == DbFieldCompareType.IsNotDbNull ? 2 : 1));
                parm = new Parameter(fieldName.Trim(), null, compType);
                parm.ValueType = ParameterType.ToValue;
            }
            return parm;
        }


        #endregion 

        #region Joining 
        private  Dictionary<string,JoinClause> _joins = new Dictionary<string,JoinClause>();
        private Dictionary<string, JoinClause> Joins
        {
            get { return _joins; }
            set { _joins = value; }
        }

        /// <summary>
        /// for Assigning Join Table and related table , must be mapped with base select no checks were made
        /// </summary>
        /// <param name="joinTableName">Table name of the Joining Table</param>
        /// <param name="joinTableAlias">Join Alias to be anounced in the select statment</param>
        /// <param name="type">Type of join to be performed </param>
        /// <param name="JoinParameters">Conditions to be performed based on join</param>
        public void AddJoin(string joinTableName, string joinTableAlias, TableJoinType type, Parameter[] JoinParameters)
        {
            JoinClause join = new JoinClause(joinTableName, joinTableAlias, type, JoinParameters);
            Joins.Add(join.TableName.ToLower().Trim(), join);
           
        }

        public void AddJoinParm( string joinTableName , string FieldName , DbFieldCompareType compareType , object value)
        {
            Parameter parm = new Parameter(FieldName, value, compareType);
            parm.BeginOperator = OperatorType.And;
            Joins[joinTableName.Trim().ToLower()].Parameters.Add(parm);
            parm.ValueType = ParameterType.ToValue;

        }
        public void AddJoinParm(string joinTableName, string FieldName, DbFieldCompareType compareType )
        {
            Parameter parm = new Parameter(FieldName, null, compareType);
            parm.BeginOperator = OperatorType.And;
            Joins[joinTableName.Trim().ToLower()].Parameters.Add(parm);
            parm.ValueType = ParameterType.ToParameter;
        }

        #endregion 

        #region Private Variables and Props
        private int maxReturn; 
        public int MaxReturn
        { 
            get { return maxReturn; } 
            set { maxReturn= value; } 
        }

        string baseTableName;
        string baseTableAlias;

        /// <summary>
        /// Base table name of the select statment
        /// </summary>
        public string BaseTableName
        {
            get { return baseTableName; }
            set { baseTableName = value; }
        }

        /// <summary>
        /// Base table alias of the select statment
        /// </summary>
        public string BaseTableAlias
        {
            get { return baseTableAlias; }
            set { baseTableAlias = value; }
        }

        string JoinClauseStr;
        string WhereClauseStr;
        private string _groupBy;
        private string _orderBy;
        private string _conditions = "";
        private string _extendedSelect = "";
        /// <summary>
        /// Search Parameters
        /// </summary>
        public Dictionary<string, Parameter> SearchParameters
        {
            get { return _searchParameters; }
        }
        public string GroupBy
        {
            get { return _groupBy; }
            set { _groupBy = value; }
        }

        public string OrderBy
        {
            get { return _orderBy; }
            set { _orderBy = value; }
        }
        #endregion 

        #region Constructor
        /// <summary>
        /// Created new search Instance
        /// </summary>
        public SearchEngine(string baseTableName , string baseTableAlias )
        {
            
            this.BaseTableAlias = baseTableAlias;
            this.BaseTableName = baseTableName;
        }
        /// <summary>
        /// Search Instance
        /// </summary>
        public SearchEngine(string baseTableName , string baseTableAlias , int maxReturn)
        {
            this.BaseTableAlias = baseTableAlias;
            this.BaseTableName = baseTableName;
            this.MaxReturn = maxReturn;
        }
        /// <summary>
        /// Search Instance
        /// </summary>
        public SearchEngine()
        {

        }
        #endregion 
        /// <summary>
        /// Return an object of the prepared sql based on the search critria
        /// </summary>
        /// <returns>prepared sql string</returns>
        public string GetSQL()
        {
           
            string sqlSearch = "Select " ;

            //retrieve non paramorized select Fields
            if (MaxReturn != 0)
                sqlSearch += " TOP " + MaxReturn.ToString() + " ";
            string lst = "";
            if (this._extendedSelect != "*") {
                foreach (Parameter parm in _selectFields) {
                    lst += (parm.TableAlias == "" ? "" : parm.TableAlias + ".") + parm.FieldName + " ";
                    if (_selectFields.IndexOf(parm) != _selectFields.Count - 1)
                        lst += parm.FieldAlias + ",";
                    else lst += parm.FieldAlias;
                }
                if (this._extendedSelect.Trim() != "")
                    if (lst.Trim().Length > 0)
                        lst += ", " + _extendedSelect + " ";
                    else
                        lst += _extendedSelect + " ";
                sqlSearch += lst;
            } else if (this._extendedSelect.Trim() != "")
                sqlSearch += this._extendedSelect + " ";
            sqlSearch +=  " \r\n From " + this.BaseTableName + " " + this.BaseTableAlias + " ";
            DetectJoins(); 
            if (JoinClauseStr.Length != 0)
                sqlSearch += JoinClauseStr;

            this.DetectConditions(); 
            if (this.WhereClauseStr.Length != 0)
                sqlSearch += " \r\n   Where " + this.WhereClauseStr;

            sqlSearch += " \r\n" + this._conditions;
            sqlSearch += " \r\n" + this.GroupBy;
            sqlSearch += "\r\n " + this.OrderBy; 
            return sqlSearch;
        }

        private void DetectJoins()
        {
            JoinClauseStr = "";
            foreach (Parameter parm in this.SelectFields)
            {
                foreach(KeyValuePair<string,JoinClause > compItem in Joins )
                {
                    JoinClause joinObj = compItem.Value;
                    if (parm.TableAlias == joinObj.TableAlias)
                        if (JoinClauseStr.IndexOf(joinObj.GetOnSQL()) == -1)
                            JoinClauseStr += joinObj.GetSQL();

                }

            }
            if (JoinClauseStr == "")
            {
                foreach (KeyValuePair<string, JoinClause> compItem in Joins)
                {
                    JoinClause joinObj = compItem.Value;
                    if (JoinClauseStr.IndexOf(joinObj.GetOnSQL()) == -1)
                        JoinClauseStr += joinObj.GetSQL();
                }
            }

            DbLayerConstant.ValidateSQL(JoinClauseStr);

        }

        private void DetectConditions()
        {
            WhereClauseStr = "";
            int i = 0; 
            OperatorType lastEndOperator = OperatorType.None; 
            foreach ( KeyValuePair<string,Parameter>  parm in this._searchParameters  )
            {
                Parameter condition = parm.Value;
                if (i > 0 && condition.BeginOperator == OperatorType.None && lastEndOperator == OperatorType.None)
                    condition.BeginOperator = OperatorType.And;
                WhereClauseStr += " " + DbLayerConstant.ParseOperator(condition.BeginOperator) + condition.GetSQL() + DbLayerConstant.ParseOperator(condition.EndOperator);
                lastEndOperator = parm.Value.EndOperator;
                i++;
            }
            DbLayerConstant.ValidateSQL(WhereClauseStr);
      }

        public IDataParameter[] GetSearchParameters()
        {
            ArrayList parmList = new ArrayList();
            foreach( KeyValuePair<string,JoinClause> item  in  _joins  )
            {
                foreach ( Parameter parm in  item.Value.Parameters)
                if (parm.ValueType == ParameterType.ToParameter  )
                    foreach ( IDataParameter parm1 in parm.GetParameter  ())
                    {
                        parmList.Add(parm1 );
                    }
            }
            foreach (KeyValuePair<string , Parameter > param in this.SearchParameters )
            {
                Parameter parm = param.Value ;
                if (parm.ValueType == ParameterType.ToParameter)
                    foreach (IDataParameter parm1 in parm.GetParameter ())
                    {
                        parmList.Add(parm1 );
                    }
            }
           
            foreach (IDataParameter prm in this.ExtendedParms)
                parmList.Add(prm);
                return (IDataParameter[])parmList.ToArray(typeof(IDataParameter));
        }


        public IDataReader Search()
        {
            return Search(null); 
        }


        public IDataReader Search( DataCon DBConnection)
        {
            return DbTools.ExecuteReader(GetSQL(), GetSearchParameters(), DataCon.ConnectionString, DBConnection, false);
        }

        public DataTable GetDataTable(DataCon DBConnection)
        {
            DataTable dtTmp = new DataTable(  ); 
            using (IDataReader reader = DbTools.ExecuteReader(GetSQL(), GetSearchParameters(), DataCon.ConnectionString, DBConnection, false))
            {
                DataAdapter.GlbFillFromReader(ref dtTmp, reader);
            }
            return dtTmp;
        }

       }
}
