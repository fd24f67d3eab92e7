/*
 * A case's set of user-defined field values. It adds read-only shortcuts for two titled fields on
 * top of the base list's loading, title lookup and saving.
 */
using System;
using Dramelio.Data;
using Dramelio.Exceptions;
using Dramelio.Data.Tools;
using Dramelio.UserDefinedFields;
using Dramelio.Security;
using System.Xml.Serialization;

#pragma warning disable 1591
namespace Dramelio.UserDefinedFields
{
    [Serializable()]
    [XmlRoot("CaseUDFs")]
    public class CaseUDFCollection : UDFItemCollection
    {
        public CaseUDFCollection(string ObjCode, int ObjID, DataCon dcn)
            : base(ObjCode, ObjID, dcn)
        {
            
        }

        /// <summary>
        /// Reads the "Employee #" field through the base title indexer, which ignores case and
        /// surrounding spaces; returns an empty string when the case has no such field.
        /// </summary>
        public string EmployddeeNo
        {
            get 
            {
                string Retn;
                if (this["Employee #"] != null)                
                {
                    Retn = this["Employee #"].Value;
                }
                else 
                {
                    Retn = ""; 
                }
                return Retn;
            }
        }

        /// <summary>
        /// Same lookup for "costcenter"; a field titled "Cost Center" does not match, because inner
        /// spaces count.
        /// </summary>
        public string CostCenter
        {
            get
            {
                string Retn;
                if (this["costcenter"] != null)
                {
                    Retn = this["costcenter"].Value;
                }
                else
                {
                    Retn = "";
                }
                return Retn;
            }
        }

        /// <summary>
        /// Passes straight to the base Save, so the same code, ID and transaction rules apply.
        /// </summary>
        internal void Save(DataCon dcon)
        {
            base.Save(dcon);
        }
    }

   

}
#pragma warning restore 1591
