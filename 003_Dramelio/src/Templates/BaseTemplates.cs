/*
 * Reads template rows from the Templates table into BaseTemplate objects, each filled from the
 * data reader with Fill(dr, false). Load replaces this list's contents with every row. The static
 * GetTemplate gets the full list through CacheStorage under the Templates item and returns the
 * first template whose Type matches, or null when none does.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System.Web;
using System.Data.SqlClient;
using Dramelio.Common.Caching;

namespace Dramelio.Templates
{
    public class BaseTemplates : GList<BaseTemplate>
    {
        /// <summary>
        /// Defaults to true; it is only stored and returned here, through the virtual property.
        /// </summary>
        private bool _SplitWithNewPage = true;

        public virtual bool SplitWithNewPage
        {
            get
            {
                return _SplitWithNewPage;
            }
            set
            {
                _SplitWithNewPage = value;
            }
        }

        public void Load()
        {

            // Clearing first keeps a second Load from adding each row twice.
            this.Clear();

            string strSql = "Select * from Templates ";

            using (IDataReader dr = DbTools.ExecuteReader(strSql, null, DataCon.ConnectionString))
            {

                while (dr.Read())
                {
                    BaseTemplate j = new BaseTemplate();
                    j.Fill(dr, false);

                    this.Add(j);

                }

            }

        }

        public static BaseTemplate GetTemplate(TemplateType type)
        {
            List<BaseTemplate> tList = CacheStorage.GetItem(CacheItemStatusType.Templates, delegate ()
            {
                string sql = "Select * from Templates";

                List<BaseTemplate> renList = new List<BaseTemplate>();

                using (IDataReader reader = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString))
                {

                    while (reader.Read())

                    {
                        BaseTemplate template = new BaseTemplate();
                        template.Fill(reader, false);
                        renList.Add(template);

                    }
                }

                return renList;
            });

            // When several rows share a type, the first one in the list wins.
            return tList.FirstOrDefault(m => m.Type == type);

        }



    }

}
