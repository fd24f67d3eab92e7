/*
 * Represents one row of the ReportViews table (an ID and a name) with a lazily created collection
 * of child reports. A positive ID passed to the constructor loads the row through Load and Fill.
 * Save writes the row and any child reports in one transaction and then resets the ReportViews
 * cache. Delete removes the child rows and then the view row in one transaction. CreateReportView
 * builds and saves a new view from clones of a report collection.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using System.ComponentModel;
using Dramelio.Common;
using Dramelio.Common.Caching;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Data.Attributes;
using Dramelio.Companies;

namespace Dramelio.Reports
{
    [Serializable]
    [XmlRoot("ReportViews")]
    [DBTable("ReportViews", new string[] {"ReportViewID"}, "ReportViewID", "FillPricekey")]
    public class ReportView:CompanyBusinessObject
    {
        public ReportView()
            : this(0)
        {
        }

        // An ID of zero or less leaves an empty object; MyType is set after the optional Load, so
        // it is set either way.
        public ReportView(int reportViewID)
        {
            if (reportViewID > 0)
            {
                this.Load(reportViewID);
            }
            MyType = CompanyObjectType.ReportViews;
        }

        #region 屬性

        [Browsable(false)] 
        [DBField("ReportViewID", SqlDbType.Int, false, false)]
        public virtual int ReportViewID
        {
            get { return _ReportViewID; }

            set { _ReportViewID = value; }
        }

        [DBField("Name", SqlDbType.VarChar, false, false)]
        public virtual string Name
        {
            get { return _Name; }

            set { _Name = value; }
        }

        public virtual ReportViewChildrenCollection Reports {
            // Created on first access, so a view whose Reports was never touched keeps _Reports
            // null.
            get { return _Reports ?? (_Reports = new ReportViewChildrenCollection(this)); }
            protected set { _Reports = value; }
        }
      
        #endregion

        /// <summary>
        /// 按照主鍵讀出一份報表檢視
        /// </summary>
        /// <param name="ReportViewID">主鍵</param>
        public virtual bool Load(int ReportViewID)
        {
            IDataReader reader = DbTools.ExecuteReader(@"Select * from ReportViews " + "  Where ReportViewID = @ReportViewID", new IDataParameter[] { new SqlParameter("@ReportViewID", ReportViewID) }, DataCon.ConnectionString);
            try
            {
                // Fill runs once per returned row. No matching row leaves the fields unchanged,
                // and Load still returns true.
                while (reader.Read())
                {
                    this.Fill(reader);
                }
            }
            finally
            {
                if (reader != null)
                    reader.Dispose();
            }
            return true;
        }

        /// <summary>
        /// 把物件儲存(Insert/Update)到資料庫,不在交易的模式內
        /// </summary>
        /// <returns>成功返回1</returns>
        public virtual int Save()
        {
            return Save(null);
        }

        /// <summary>
        /// 儲存到當前的資料庫連接
        /// </summary>
        /// <param name="dcon">要儲存的資料庫連接</param>
        public virtual int Save(DataCon dcon)
        {
            // The base row and the children share this transaction, so a failure in either rolls
            // back both.
            this.BeginDbTxn(ref dcon);
            try
            {
                base.Save(dcon);
                // Reads the field rather than the property, so saving never creates an empty
                // collection just to save it.
                if (_Reports != null)
                {
                    _Reports.Save(dcon);
                }
                // The cache is reset before the commit here, whereas Delete resets it after
                // committing.
                CacheStorage.ResetItem(CacheItemStatusType.ReportViews, true);//更新緩存
                CommitDbTxn();
            }
            catch (Exception ex)
            {
                this.RollBackDbTxn(ex);
                throw ex;
            }
            finally
            {
                this.EndDbTxn();
            }
            return 1;
        }

        /// <summary>
        /// 刪除當前的這筆資料庫記錄
        /// </summary>
        public virtual void Delete()
        {
            try
            {
                DataCon dcon = null;
                this.BeginDbTxn(ref dcon);

                // Child rows are deleted before the view row, and both deletes run in the same
                // transaction.
                this.CurrentConnection.CommandText = @"delete  from ReportViewChildrens where ReportViewID = " + ReportViewID;
                this.CurrentConnection.ExecuteNonQuery();
                this.CurrentConnection.CommandText = @"delete  from ReportViews where ReportViewID = " + ReportViewID;
                this.CurrentConnection.ExecuteNonQuery();

                this.CommitDbTxn();//提交
                CacheStorage.ResetItem(CacheItemStatusType.ReportViews, true);//更新緩存
            }
            catch (Exception ex)
            {
                this.RollBackDbTxn(ex);//回溯
                throw;
            }
            finally
            {
                this.EndDbTxn();
            }
        }

        public virtual void Fill(IDataReader reader)
        {
            // Relies on Select * column order: column 0 must be the integer ID and column 1 a
            // non-null name, or GetString throws.
            ReportViewID = reader.GetInt32(0);
            Name = reader.GetString(1);
        }

        // With an empty collection Reports is never read, so Save writes only the view row; Name
        // is never set here.
        public static void CreateReportView(ReportCollection rpts)
        {
            ReportView sett = new ReportView();
            for (int i = 0; i <= rpts.Count - 1; i++)
            {
                // Each report is cloned, so the new view's children are separate objects from
                // those in rpts.
                sett.Reports.Add((Report)rpts[i].Clone());
            }
            try
            {
                sett.Save();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private ReportViewChildrenCollection _Reports;
        private int _ReportViewID;
        private string _Name;
    }
}
