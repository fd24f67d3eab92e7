/*
 * Lists the files kept on disk for one job case and exposes them as JobCaseFile items. The folder
 * is a configured base path followed by the parent case's ID. Load creates that folder when it is
 * missing and rebuilds the list from its contents. The base path and URL come from per-company
 * preferences with built-in defaults, and both properties cache the value after the first read.
 * Lookup by name and deletion work on the loaded items, so Load has to run first.
 */
using System;
using System.Data;
using System.Xml.Serialization;
using System.IO;

using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Data.Common;
using Dramelio.Interfaces;
using Dramelio.Common.SQLS;
using Dramelio.Common;


namespace Dramelio.Order.FilesObjects
{
    [Serializable()]
    [XmlRoot("CaseExpenseTypeTxns")]
     public class JobCaseFiles :GBindingList<JobCaseFile>
    {

        /// <summary>
        /// Load builds the folder name from this case's ID, so it must be set through the
        /// constructor.
        /// </summary>
        internal JobCase Parent ;


        public JobCaseFiles(JobCase parentCase)
        {
            
            Parent = parentCase;
        }

        string _RawPath = null;
        public string RawPath
        {
            
            get
            {


                // The preference is read once per instance, and later reads return the cached
                // value even if the setting has changed.
                if (_RawPath != null)
                    return _RawPath;
                else
                {
                    _RawPath =((string)PrefItem.getValue("OnlineCaseFilesPath", GADataType.String,Services.CurrentCompanyID, @"D:\Ixnorel\OnlineCase\Files\").Value);

                    return _RawPath;
                }
            }
        }

        string _RawURL = null;
        public string RawURl
        {

            get
            {
                if (_RawURL != null)
                    return _RawURL;
                else
                {
                    _RawURL = ((string)(PrefItem.getValue("OnlineCaseFilesURL", GADataType.String,Services.CurrentCompanyID,  "OnlineCase/Files/").Value));

                    return _RawURL;
                }
            }
        }
        /// <summary>
        /// Names are compared ignoring case and surrounding spaces. The first match is returned, or
        /// null if nothing matches, and a null name throws when it is lowercased.
        /// </summary>
        public virtual JobCaseFile this[string fName]
        {
            get
            {

                foreach (JobCaseFile item in this)
                {
 	                if ( item.FileName.Trim().ToLower()==fName.ToLower().Trim())                  
                        return item;
                }
                return null;
                
            }
            
        }
        public void Load()
        {

            // The path preference is read afresh here, keyed by the logged-in company, and not
            // through the cached RawPath property.
            string RawPath = ((string)PrefItem.getValue("OnlineCaseFilesPath", GADataType.String,DataCompanies.Logged.CompanyID, @"D:\Ixnorel\OnlineCase\Files\").Value).ToString() ;
            
            DataTable retval = new DataTable("Files");
            retval.Columns.Add("FileName", Type.GetType("System.String"));
            retval.Columns.Add("FileSize", Type.GetType("System.String"));
            retval.Columns.Add("URL", Type.GetType("System.String"));

            DirectoryInfo di = new DirectoryInfo(RawPath + Parent.ID);
            // Creating the folder first keeps GetFiles from failing for a case that has no files
            // yet.
            if (!di.Exists) di.Create();
                      
            string[] Files = System.IO.Directory.GetFiles(RawPath + Parent.ID + @"\");
            
            // Clearing before refilling lets Load be called again without duplicating items.
            this.Clear();

            for (int i = 0; i <= Files.Length - 1; i++)
            {
                // Only the part after the last backslash is kept, so "...\42\scan.pdf" becomes
                // "scan.pdf".
                Files[i] = Files[i].Substring(Files[i].LastIndexOf(@"\") + 1 );
                // A name containing .info or .status anywhere, not just as its extension, is
                // skipped.
                if (Files[i].ToLower().IndexOf(".info") != -1 || Files[i].ToLower().IndexOf(".status") != -1 ) continue;
                
                FileInfo fi = new FileInfo(RawPath + Parent.ID + @"\" + Files[i]);

                JobCaseFile fa = new JobCaseFile(this);
                
                fa._FileName = Files[i];
                fa._FileSize = fi.Length;
                // The item's URL field receives the full disk path, not a value built from RawURl.
                fa._URl = RawPath + Parent.ID + @"\" + Files[i];
                this.Add(fa);
           }
            
        }

        public void AddFile(string path )
        {
        }

        public  void DeleteFile(JobCaseFile JobFile)
        {
            // Removal is left to the item itself, which was created with a reference to this
            // collection.
            JobFile.Delete();
        }

    }
}
