using System;
using System.Linq;
using System.Web;
using Dramelio.Data;
using Dramelio.Common;
using Dramelio.Exceptions;
using Dramelio.Data.Tools;

namespace Dramelio.CreditCards
{
    public struct CCTxnResponse
    {
        public string AVSCode;
        public string Address;
        public string Amount;
        public string AuthCode;
        public string Base;
        public string CIty;
        public string CVV2RespCode;
        public string CVVResultCode;
        public string Company;
        public string Country;
        public string CustID;
        public string Description;
        public string Duty;
        public string Email;
        public string Fax;
        public string FirstName;
        public string Freight;
        public string InvoiceNum;
        public string LastName;
        public string MD5Hash;
        public string Method;
        public string PONum;
        public string Phone;
        public string RefTransID;
        public string ResponseCode;
        public string ResponseReasonText;
        public string ResponseSubCode;
        public string ShipToCompany;
        public string ShipToFirstName;
        public string ShipToLastName;
        public string State;
        public string Tax;
        public string TaxExampt;
        public string TransHash;
        public string TxansID;
        public string Type;
        public string UserRef;
        public string Zip;
        public string responseReasonCode;
        /// <summary>
        /// Fills the struct from one delimited gateway reply string; Base keeps the raw reply as
        /// received.
        /// </summary>
        public CCTxnResponse(string Response, string Delm, AuthorizeNetAPIType APIType)
        {
            // A struct constructor must assign every field before use; resetting to default leaves
            // any field the chosen parser skips as null.
            this = default(CCTxnResponse);
            Base = Response;
            // Only SIM uses the SIM layout; every other API type falls through to the AIM layout.
            if (APIType == AuthorizeNetAPIType.SIM)
                ParseSIM(Response, Delm);
            else
                ParseAIM(Response, Delm);
        }
         void ParseSIM(string Response, string Delm)
        {
            // Delm must be exactly one character, since Convert.ToChar throws on a longer or empty
            // string; a reply with fewer than 40 fields throws IndexOutOfRange below.
            string[] ret = Response.Split(System.Convert.ToChar(Delm));

            ResponseCode = ret[0];			 // "This Response Code indicates the status of the transaction. Can be 1 = Approved,2 = Declined,3 = Error. ");
            ResponseSubCode = ret[1];		 //"This Response Sub-code further qualifies the Response Code. ");
            responseReasonCode = ret[2];	 // "Provides additional detail as to why the transaction resulted in the status it did (that is, the Response Code/ Response Subcode combination). ");
            ResponseReasonText = ret[3];		 // "Provides a brief description of the status of the transaction. ");
            AuthCode = ret[4];		 // issued by the card issuing bank in response to an authorization request. Depending on the card type, it is a six-digit alphanumeric string (for example, 2B415F) for Visa, and a six-digit numeric string (111111) for the other cards.");
            AVSCode = ret[5];		 // The AVS response code. ");
            TxansID = ret[6];		 // The original transaction ID. This field along with the MD5 Hash field, field 38 may be used to validate that a transaction response has been received from Authorize.Net. Assuming a secure connection to the proper URL, manually entered transactions should be parsed as follows: x_trans_ID = y, x_MD5_Hash = z");
            InvoiceNum = ret[7];     // >>>Additional fields that can be used to pass back your supplied transaction data if they had originally been supplied in the request. 
            Description = ret[8];
            Amount = ret[9];         // For example, if you had passed Invoice Num = "123456" in your original request, it would be returned as the 7th field of the transaction response string.
            Method = ret[10];
            Type = ret[11];
            CustID = ret[12];
            FirstName = ret[13];
            LastName = ret[14];
            Company = ret[15];
            Address = ret[16];
            CIty = ret[17];
            State = ret[18];
            Zip = ret[19];
            Country = ret[20];
            // The ship-to address, city, state, zip and country (fields 27 to 31) are not kept.
            Phone = ret[21];
            Fax = ret[22];
            Email = ret[23];
            ShipToFirstName = ret[24];
            ShipToLastName = ret[25];
            ShipToCompany = ret[26];
            Tax = ret[32];
            Duty = ret[33];
            Freight = ret[34];
            TaxExampt = ret[35];
            PONum = ret[36];
            MD5Hash = ret[37];
            CVV2RespCode = ret[38];
            CVVResultCode = ret[39];


        }
         /// <summary>
         /// Case-insensitive lookup of the first &lt;TagName&gt;...&lt;/TagName&gt; pair; returns
         /// an empty string when either tag is missing.
         /// </summary>
         string GetTagValue(string TagName, string Input)
        {
            string StartDelmt = "<" + TagName.ToLower() + ">";
            string EndDelmt = "</" + TagName.ToLower() + ">";


            int sIndex = Input.ToLower().IndexOf(StartDelmt);
            int eIndex = Input.ToLower().IndexOf(EndDelmt);
            if (sIndex == -1 || eIndex == -1)
                return "";

            try
            {
                // Takes the opening tag plus content up to the closing tag; if the closing tag
                // comes first the length is negative and Substring throws.
                string ret = Input.Substring(sIndex, eIndex - sIndex);
                // The result is lowercased here, so callers always get lowercase text back.
                ret = ret.ToLower().Replace(StartDelmt, "");
                ret = ret.ToLower().Replace(EndDelmt, "");
                // With a CDATA wrapper, the marker text and brackets are stripped, so any [, ] or
                // ! inside the value is removed too.
                if (ret.ToLower().IndexOf("cdata") > 0)
                {
                    ret = ret.Replace("cdata", "");
                    ret = ret.Replace("[", "");
                    ret = ret.Replace("]", "");
                    ret = ret.Replace("!", "");
                }
                ret = ret.Replace(">", "");
                ret = ret.Replace("<", "");
                return ret;
            }
            catch (Exception)
            {
                throw;
            }
        }
        void ParseAIM(string Response, string Delm)
        {
            // AIM replies are read from index 1 onward; index 0 is never stored, and fewer than 10
            // fields throws.
            string[] ret = Response.Split(System.Convert.ToChar(Delm));
            ResponseCode = ret[1];			 // "This Response Code indicates the status of the transaction. Can be 1 = Approved,2 = Declined,3 = Error. ");
            ResponseSubCode = ret[2];		 //"This Response Sub-code further qualifies the Response Code. ");
            ResponseReasonText = ret[3];		 // "Provides a brief description of the status of the transaction. ");
            AuthCode = ret[4];		 // issued by the card issuing bank in response to an authorization request. Depending on the card type, it is a six-digit alphanumeric string (for example, 2B415F) for Visa, and a six-digit numeric string (111111) for the other cards.");
            AVSCode = ret[5];		 // The AVS response code. ");
            CVVResultCode = ret[6];
            TxansID = ret[7];		 // The original transaction ID. This field along with the MD5 Hash field, field 38 may be used to validate that a transaction response has been received from Authorize.Net. Assuming a secure connection to the proper URL, manually entered transactions should be parsed as follows: x_trans_ID = y, x_MD5_Hash = z");
            TransHash = ret[8];
            UserRef = ret[9];
        }

    }



}
