/*
 * Contract for an archive of job cases, with summaries, creator and business date, saved through a
 * DataCon.
 */
using Dramelio.Data;
using Dramelio.Financial.Txns;
using Dramelio.Model.Employees;
using Dramelio.Order;
using System;
using System.Collections.Generic;

namespace Dramelio.Interfaces
{
    public interface IArchive
    {
        List<IArchiveSummery> Summeries { get; }
        int ArchiveID { get; set; }
        Employee CreatedBy { get; }
        int CreatedByID { get; set; }
        DateTime CreateDate { get; set; }
        DateTime BusinessDate { get; set; }
        JobCaseCollection Cases { get; }
        int CasesCount { get; }

        bool Save(DataCon dcon);
        /// <summary>
        /// CanArchive and ArchiveToNow are separate members, so a caller can test before archiving.
        /// ArchiveToNow takes a JournalEntry.
        /// </summary>
        bool CanArchive();
        void ArchiveToNow(JournalEntry adjTxns);
    }
}
