/*
 * Implements the runtime-script interface for the client side without running any script. It keeps
 * a site reference and a map from table names to DataSets. SetUserTable, get_UserTable and the
 * interface indexer all share that map. Main always reports Error, DebugMode is false, and Globals
 * and RunToRuns are null. The shown code declares the three events but never raises them.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using System.Windows.Forms;
using System.Web;
using System.Security.Cryptography;
using Microsoft.Win32;
using PELVORIO;

namespace TBXFer
{
    public class CRuntimeClientSide : PELVORIO.CRuntimeScript, PELVORIO.IRuntimeScript, IDisposable
    {

        /// <summary>
        /// Keyed by table name. Values are stored as object and cast back to DataSet on read.
        /// </summary>
        private Dictionary<string, object> _dictUserTables;
        private SiteInfo _TBSite;


        public event PELVORIO.IRuntimeScript.ExecuteExternalEventHandler ExecuteExternal;

        public event PELVORIO.IRuntimeScript.ProgressEventHandler Progress;

        public event PELVORIO.IRuntimeScript.StepProgressEventHandler StepProgress;

        public CRuntimeClientSide(PELVORIO.SiteInfo TBSite, decimal RunId, int SizingMethod) : base(TBSite)
        {
            _dictUserTables = new Dictionary<string, object>();
            _TBSite = TBSite;
        }

        /// <summary>
        /// Empties the table map and drops the site reference, so TBSite returns null until
        /// SetTBSite is called again.
        /// </summary>
        public void Dispose()
        {
            if ((_dictUserTables != null))
            {
                _dictUserTables.Clear();
            }
            _TBSite = null;
            GC.Collect();
        }

        public override PELVORIO.SiteInfo TBSite
        {
            get { return _TBSite; }
        }

        public void SetTBSite(PELVORIO.SiteInfo value)
        {
            _TBSite = value;
        }

        public bool DebugMode
        {
            get { return false; }
        }

        public object Globals
        {
            get { return null; }
        }

        public object RunToRuns
        {
            get { return null; }
        }

        /// <summary>
        /// Uses the dictionary indexer, so a name that was never set throws KeyNotFoundException
        /// instead of returning null.
        /// </summary>
        public DataSet get_UserTable(string TableName)
        {
            return (DataSet)_dictUserTables[TableName];
        }

        object PELVORIO.IRuntimeScript.this[string TableName] { get { return get_UserTable(TableName); } }

        /// <summary>
        /// Assigning through the indexer adds a new name or replaces the DataSet already stored
        /// under that name.
        /// </summary>
        public void SetUserTable(string TableName, DataSet Data)
        {
            _dictUserTables[TableName] = Data;
        }

        public PELVORIO.TBGlobals.ReturnCodes Main()
        {
            return TBGlobals.ReturnCodes.Error;
        }


    }

}
