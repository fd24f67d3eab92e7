 /*
  * Invoice billing details added to an address book entry. They serialize under an
  * InvoiceBillingInfo XML root, with empty text and today's due date by default.
  */
 using System; 
 using Dramelio.Common;
using Dramelio.Data;
 using Dramelio.Data.Tools;
using System.Xml;
using System.Xml.Serialization;
 namespace Dramelio.Invoices { 
 [System.Serializable()]
	[System.Xml.Serialization.XmlRoot("InvoiceBillingInfo")]
 public class InvBillingInfo : AddressBook
{

 public String CustomerMsg="";
 public DateTime DueDate=DateTime.Today;
 public String PoNumber="";
 public String Terms="";  


}}
