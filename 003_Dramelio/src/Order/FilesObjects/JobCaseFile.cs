using System;
using System.IO;

namespace Dramelio.Order.FilesObjects
{
    /// <summary>
    /// A file kept in a case's folder under the OnlineCaseFilesPath preference (JobCaseFiles.Load).
    /// </summary>
    [Serializable]
    public class JobCaseFile
    {
        internal string _FileName;
        internal long _FileSize;
        internal string _URl;
        private readonly JobCaseFiles _Parent;

        public JobCaseFile(JobCaseFiles parent)
        {
            _Parent = parent;
        }

        public virtual string FileName
        {
            get { return _FileName; }
        }

        /// <summary>
        /// Removes the file from the disk and from its case's list.
        /// </summary>
        public virtual void Delete()
        {
            if (File.Exists(_URl)) File.Delete(_URl);
            if (_Parent != null) _Parent.Remove(this);
        }
    }
}
