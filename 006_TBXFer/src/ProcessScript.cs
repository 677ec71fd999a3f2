/*
 * Runs one remote read or write job for a site and run on a background worker: it pulls the run's
 * logs and data from a runtime service, loads a device-type assembly from the returned bytes, runs
 * an instance of it, and sends the updated run info back. Requests sent to the service are built
 * by Serialize, and each response that is read goes through Deserialize: DataContractSerializer
 * XML, Deflate compression, then AES keyed from the user id. The fields _RTInfo and _RunInfo hold
 * the run's log state. ProcessRequest shares them with the device-type event handlers and the
 * keep-alive timer, and each of those opens its own service client. Dispose is meant to follow
 * ProcessRequest.
 */
using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Reflection;
using System.Runtime.Serialization;
using System.Security.Cryptography;
using System.ServiceModel;
using System.Text;
using System.Timers;
using PELVORIO;
using TBDAL;
using BA;

namespace TBXFer
{
    /// <summary>
    /// Owns the state of a single run. The log dataset and run row are filled by ProcessRequest and
    /// then written to by event handlers that may fire on other threads, such as the keep-alive
    /// timer.
    /// </summary>
    class ProcessScript : IDisposable
    {
        /// <summary>
        /// Worker that DT_Progress uses to pass the device type's progress percentage back to the
        /// UI side.
        /// </summary>
        private BackgroundWorker _bgWorker = null;
        /// <summary>
        /// Paths queued by DeleteFile and removed by DeleteFiles once a run finishes without an
        /// exception; Dispose only clears the list and deletes nothing.
        /// </summary>
        private List<string> _FilesToDelete = new List<string>();
        /// <summary>
        /// Operation parameters: site, run id text, key, user id and operation type. Serialize and
        /// Deserialize also turn the user id into the AES key and IV.
        /// </summary>
        private OpInfo _opInfo = null;
        /// <summary>
        /// Numeric run id parsed in the constructor; it is sent with every service request and used
        /// to find this run's row in each returned dataset.
        /// </summary>
        private decimal _runId = 0;
        /// <summary>
        /// Log dataset taken from the first GetRunLogs response. It stays null if that call fails.
        /// The final upload in ProcessRequest and each DT_LogMessage call wrap it in a new
        /// TBRunData.
        /// </summary>
        private RTInfo _RTInfo = null;
        /// <summary>
        /// Row of _RTInfo for this run; logs, data stores, ERRORLEVEL and RunStatus are written
        /// here. It is null until GetRunLogs succeeds, which is why the handlers and catch blocks
        /// check it first.
        /// </summary>
        private RTInfo.RUNINFORow _RunInfo = null;



        public ProcessScript(OpInfo value, BackgroundWorker bgWorker)
        {
            _bgWorker = bgWorker;
            _opInfo = value;
            // If the current culture's decimal separator differs from the resource string
            // ProcessScript27, every occurrence of that string in runId is replaced by the
            // culture's separator, so decimal.Parse reads it under the current culture. Text that
            // is not numeric makes decimal.Parse throw FormatException from the constructor.
            if (System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator != HH.GetString00322("ProcessScript27"))
            {
                _runId = decimal.Parse(_opInfo.runId.Replace(HH.GetString00322("ProcessScript27"), System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator));
            }
            else
            {
                _runId = decimal.Parse(_opInfo.runId);
            }
        }

        /// <summary>
        /// Drops all references and forces a collection. Once _opInfo is null, ProcessRequest and
        /// the handlers can no longer build service clients, so Dispose must come last.
        /// </summary>
        public void Dispose()
        {
            if (_FilesToDelete != null) { _FilesToDelete.Clear(); }

            _bgWorker = null;
            _FilesToDelete = null;
            _opInfo = null;
            _RTInfo = null;
            _RunInfo = null;
            GC.Collect();
        }

        /// <summary>
        /// Runs the whole job and returns the run's ERRORLEVEL, or 99 when the run row never
        /// loaded. Every service response is checked for exactly one object of the expected type.
        /// Errors are caught, logged to the run where possible and turned into ERRORLEVEL 99. The
        /// finally block always marks the run done and tries twice to upload the run info.
        /// </summary>
        public int ProcessRequest()
        {
            TBORuntimeService tbRun = null;
            TBRunData tbRunData;
            TBDataSite2 tbSite;
            PELVORIO.SiteInfo siteInfo = null;
            RTInfo.RUNDATARow tbRunDataRow;
            Assembly asmDevTypes = null;
            CRuntimeClientSide clientSide;
            CDeviceTypeInput devTypeInput;
            CDeviceTypeOutput devTypeOutput;
            DevTypeArgs devTypeArgs;
            DevTypeArgs.DTPropsRow DTResultsGUID;
            DevTypeArgs.DTPropsRow DTInputGUID;
            DevTypeArgs.DTPropsRow DTDetailMessageRow;
            DevTypeArgs.DTPropsRow DTDetailMessageRow2;
            Dictionary<String, String> cTablesToLoad;
            DataSet dataObject = null;
            // Starts as the value of HH.cX(). A catch block replaces it with the error text, and
            // that text is shown if the final upload fails twice.
            String ExMessage = HH.cX();

            object[] oData;

            System.Timers.Timer tmrKeepAlive = null;

            try
            {
                Program.frmMain.ShowDetailMessage(HH.GetString00322("ProcessScript0"), frmMessage.AppStates.OK);
                Program.frmMain.ShowStatusMessage(HH.GetString00322("ProcessScript1"));

                tbRun = new TBORuntimeService(_opInfo);

                // Sends a keep-alive every 300000 ms (5 minutes) for as long as the job runs.
                // Elapsed fires on a thread-pool thread, so OnTimedEvent may overlap the main
                // service calls; it uses its own client for that reason.
                tmrKeepAlive = new System.Timers.Timer(300000);
                tmrKeepAlive.Elapsed += OnTimedEvent;
                tmrKeepAlive.AutoReset = true;
                tmrKeepAlive.Start();

                Program.frmMain.ShowStatusMessage(HH.GetString00322("ProcessScript2"));

                // First call: GetRunLogs with site and run id. The reply must deserialize to an
                // object array holding a single TBRunData.
                oData = (object[])Deserialize(
                    tbRun.GetRunLogs(
                        Serialize(new object[] {
                                _opInfo.siteId,
                                _runId
                        })
                    ), typeof(object[]), new Type[] { typeof(TBRunData) });

                // Any other reply shape raises UnauthorizedAccessException, which is not a
                // TBException. It lands in the general catch, where it is logged only if _RunInfo
                // already exists.
                if (oData.Length != 1 || oData[0].GetType() != typeof(TBRunData)) { throw new UnauthorizedAccessException(); }
                tbRunData = (TBRunData)oData[0];

                // Get the log data
                _RTInfo = (RTInfo)tbRunData.RTInfo();
                // If no row matches _runId, _RunInfo stays null. The next Log call then throws,
                // the catch cannot log, and the method returns 99.
                _RunInfo = _RTInfo.RUNINFO.FindByID(_runId);

                // Records the client version as an alert, plus a second alert when the main form
                // reports an update is available; without a version number a different alert is
                // logged.
                if (Program.versionNum != null)
                {
                    String VersionMessage = String.Format(HH.GetString00322("ProcessScript3"), Program.versionNum);
                    _RunInfo.Log(TBGlobals.RunDataTypes.Alerts).AppendLog(VersionMessage);

                    if (Program.frmMain.UpdateAvailable)
                    {
                        _RunInfo.Log(TBGlobals.RunDataTypes.Alerts).AppendLog(HH.GetString00322("ProcessScript4") + Program.versionNum + HH.GetString00322("ProcessScript27"));
                    }
                }
                else
                {
                    _RunInfo.Log(TBGlobals.RunDataTypes.Alerts).AppendLog(HH.GetString00322("ProcessScript5"));
                }

                Program.frmMain.ShowStatusMessage(HH.GetString00322("ProcessScript6"));

                // Second call: GetRunData for the data store named by _opInfo.Key, which holds the
                // device-type arguments.
                oData = (object[])Deserialize(
                    tbRun.GetRunData(
                        Serialize(new object[] {
                                _opInfo.siteId,
                                _runId,
                                _opInfo.Key
                        })
                    ), typeof(object[]), new Type[] { typeof(TBRunData) });

                if (oData.Length != 1 || oData[0].GetType() != typeof(TBRunData)) { throw new UnauthorizedAccessException(); }
                tbRunData = (TBRunData)oData[0];

                // Get the Device type arguments
                devTypeArgs = new DevTypeArgs();
                ((RTInfo)tbRunData.RTInfo()).RUNINFO.FindByID(_runId).DataStores()[0].GetDataStore(devTypeArgs);
                // Accepting the loaded rows means HasChanges later reports only edits made by the
                // device type during the run, and only those are uploaded.
                devTypeArgs.AcceptChanges();

                // Two argument rows are required: one value names both the data store holding the
                // assembly and the type to create, the other names the input data store. A missing
                // row stops the job with an exception.
                DTResultsGUID = devTypeArgs.DTProps.FindByName(HH.GetString00322("ProcessScript7"));
                if (DTResultsGUID == null) { throw new Exception(HH.GetString00322("ProcessScript8")); }

                DTInputGUID = devTypeArgs.DTProps.FindByName(HH.GetString00322("ProcessScript9"));
                if (DTInputGUID == null) { throw new Exception(HH.GetString00322("ProcessScript10")); }

                // Two optional argument rows, when present, only supply text for the detail
                // message pane.
                DTDetailMessageRow = devTypeArgs.DTProps.FindByName(HH.GetString00322("ProcessScript11"));
                if (DTDetailMessageRow != null) { Program.frmMain.ShowDetailMessage(DTDetailMessageRow.Value, frmMessage.AppStates.OK); }

                DTDetailMessageRow2 = devTypeArgs.DTProps.FindByName(HH.GetString00322("ProcessScript12"));
                if (DTDetailMessageRow2 != null) { Program.frmMain.ShowDetailMessage(DTDetailMessageRow2.Value, frmMessage.AppStates.OK); }

                // Third call: fetches the data store keyed by the results value. Its DATAVALUE
                // bytes are loaded directly as an assembly.
                oData = (object[])Deserialize(
                    tbRun.GetRunData(
                        Serialize(new object[] {
                                _opInfo.siteId,
                                _runId,
                                DTResultsGUID.Value
                        })
                    ), typeof(object[]), new Type[] { typeof(TBRunData) });

                if (oData.Length != 1 || oData[0].GetType() != typeof(TBRunData)) { throw new UnauthorizedAccessException(); }
                tbRunData = (TBRunData)oData[0];

                asmDevTypes = Assembly.Load(((RTInfo)tbRunData.RTInfo()).RUNINFO.FindByID(_runId).DataStore(DTResultsGUID.Value).DATAVALUE);
                if (asmDevTypes == null) { throw new Exception(String.Format(HH.GetString00322("ProcessScript13"), DTResultsGUID.Value)); }

                // Client-side runtime object passed to the device type's constructor; user tables
                // and site info are attached to it below.
                clientSide = new CRuntimeClientSide(null, _runId, 0);

                // Identify user tables to be loaded
                cTablesToLoad = new Dictionary<string, string>();

                // Maps each table name to its data-store key, decoded from ASCII bytes. A repeated
                // table name makes Dictionary.Add throw ArgumentException and ends the job.
                foreach (DevTypeArgs.DTTablesRow curTable in devTypeArgs.DTTables)
                {
                    cTablesToLoad.Add(curTable.Name, Encoding.ASCII.GetString(curTable.Value));
                }

                // User tables are fetched only when the arguments list some. One GetRunData call
                // gets all their data stores by key, and one GetConfigInfo call gets site
                // configuration by table name.
                if (cTablesToLoad.Count > 0)
                {
                    // Load the tables
                    oData = (object[])Deserialize(
                        tbRun.GetRunData(
                            Serialize(new object[] {
                                    _opInfo.siteId,
                                    _runId,
                                    cTablesToLoad.Values.ToArray()
                            })
                        ), typeof(object[]), new Type[] { typeof(TBRunData) });

                    if (oData.Length != 1 || oData[0].GetType() != typeof(TBRunData)) { throw new UnauthorizedAccessException(); }
                    tbRunData = (TBRunData)oData[0];

                    // Load config info
                    oData = (object[])Deserialize(
                        tbRun.GetConfigInfo(
                            Serialize(new object[] {
                                _opInfo.siteId,
                                1,
                                cTablesToLoad.Keys.ToArray()
                            })
                        ), typeof(object[]), new Type[] { typeof(TBDataSite2) });

                    // Unlike the other replies, this one is cast without a length or type check,
                    // so a bad shape surfaces as a cast or index exception.
                    tbSite = (TBDataSite2)oData[0];

                    // Load the Data Tables
                    foreach (KeyValuePair<string, string> curUT in cTablesToLoad)
                    {
                        // Each table's typed DataSet is created from the loaded assembly by
                        // formatting the table name into a type-name pattern. It is filled from
                        // its data store, registered on clientSide, then accepted so later edits
                        // show in HasChanges.
                        dataObject = (DataSet)asmDevTypes.CreateInstance(String.Format(HH.GetString00322("ProcessScript14"), curUT.Key), false, BindingFlags.CreateInstance, null, null, null, null);
                        ((RTInfo)tbRunData.RTInfo()).RUNINFO.FindByID(_runId).DataStore(curUT.Value).GetDataStore(dataObject);
                        clientSide.SetUserTable(curUT.Key, dataObject);
                        dataObject.AcceptChanges();
                    }

                    // Site info is attached only if clientSide has none. Its user tables are then
                    // merged into clientSide's site user tables in either case.
                    siteInfo = (PELVORIO.SiteInfo)tbSite.TBSite(false);

                    if (clientSide.TBSite == null)
                    {
                        clientSide.SetTBSite(siteInfo);
                    }
                    
                    ((System.Data.DataSet)clientSide.TBSite.TBUserTables).Merge(siteInfo.TBUserTables);
                }

                // The operation type selects which device-type role to create. Both roles are
                // built from the same type name with clientSide as the only constructor argument.
                switch (_opInfo.opType)
                {
                    // Create an instance of the Device Type
                    case OpTypes.Read:
                        // Read: RunInput has the device fill its dataset and stores it under the
                        // input key. The returned code becomes ERRORLEVEL.
                        devTypeInput = (CDeviceTypeInput)asmDevTypes.CreateInstance(
                            DTResultsGUID.Value,
                            false,
                            BindingFlags.CreateInstance,
                            null,
                            new object[] { clientSide },
                            null,
                            null);

                        devTypeInput.SetArgs(devTypeArgs);
                        _RunInfo.ERRORLEVEL = (int)RunInput(devTypeInput, DTInputGUID.Value);

                        break;
                    // Write: the input data store is fetched first, and RunOutput loads it into
                    // the device's dataset before calling Write.
                    case OpTypes.Write:
                        oData = (object[])Deserialize(
                            tbRun.GetRunData(
                                Serialize(new object[] {
                                    _opInfo.siteId,
                                    _runId,
                                    DTInputGUID.Value
                                })
                            ), typeof(object[]), new Type[] { typeof(TBRunData) });

                        if (oData.Length != 1 || oData[0].GetType() != typeof(TBRunData)) { throw new UnauthorizedAccessException(); }
                        tbRunData = (TBRunData)oData[0];

                        tbRunDataRow = ((RTInfo)tbRunData.RTInfo()).RUNINFO.FindByID(_runId).DataStore(DTInputGUID.Value);

                        devTypeOutput = (CDeviceTypeOutput)asmDevTypes.CreateInstance(
                            DTResultsGUID.Value,
                            false,
                            BindingFlags.CreateInstance,
                            null,
                            new object[] { clientSide },
                            null,
                            null);

                        devTypeOutput.SetArgs(devTypeArgs);
                        _RunInfo.ERRORLEVEL = (int)RunOutput(devTypeOutput, tbRunDataRow);

                        break;
                    // Any other operation type ends the job with an exception that names the type.
                    default:
                        throw new Exception(HH.GetString00322("ProcessScript15") + _opInfo.opType.ToString());
                }

                // Arguments the device type changed are saved to a data store whose key is built
                // from _opInfo.Key.
                if (devTypeArgs.HasChanges())
                {
                    tbRunDataRow = _RunInfo.DataStore(string.Format(HH.GetString00322("ProcessScript16"), _opInfo.Key));
                    tbRunDataRow.PutDataStore(devTypeArgs, false);
                }

                // Each user table the device type modified is saved back under a key derived from
                // its original data-store key. Only tables loaded above are looked up here.
                foreach (DevTypeArgs.DTTablesRow curUT in devTypeArgs.DTTables)
                {
                    if (clientSide.get_UserTable(curUT.Name).HasChanges())
                    {
                        tbRunDataRow = _RunInfo.DataStore(string.Format(HH.GetString00322("ProcessScript17"), Encoding.ASCII.GetString(curUT.Value)));
                        tbRunDataRow.PutDataStore(clientSide.get_UserTable(curUT.Name), false);
                    }
                }

                // Queued files are removed only on this success path; an exception skips it.
                DeleteFiles();
            }
            catch (TBException ex)
            {
                ExMessage = ex.ToString();
                if (_RunInfo != null)
                {
                    _RunInfo.ERRORLEVEL = 99;
                }
            }
            catch (Exception ex)
            {
                ExMessage = ex.ToString();

                if (_RunInfo != null)
                {
                    _RunInfo.ErrorLog.AppendLog(ex.ToString());
                    _RunInfo.ERRORLEVEL = 99;
                }
            }
            finally
            {
                // Stopping the timer ends keep-alive pings before the final status upload.
                if (tmrKeepAlive != null)
                {
                    tmrKeepAlive.Stop();
                    tmrKeepAlive.Dispose();
                }

                if (_RunInfo != null)
                {
                    // The run is marked Done whether it succeeded or failed, before the status is
                    // sent.
                    _RunInfo.RunStatus = TBGlobals.RuntimeStatus.Done;
                }

                if (tbRun != null)
                {
                    // A client left in any state other than Opened is aborted if faulted,
                    // otherwise closed, then replaced. A faulted WCF channel cannot be reused.
                    if (tbRun.State != CommunicationState.Opened)
                    {
                        if (tbRun.State == CommunicationState.Faulted)
                        {
                            tbRun.Abort();
                        }
                        else
                        {
                            tbRun.Close();
                        }

                        tbRun = new TBORuntimeService(_opInfo);
                    }

                    try
                    {
                        // Uploads the full run info, including logs, ERRORLEVEL and any data
                        // stores added during the run.
                        tbRun.PutRunInfo(
                            Serialize(new object[] {
                                _opInfo.siteId,
                                _runId,
                                new TBRunData(_RTInfo)
                             })
                        );
                    }
                    catch (Exception)
                    {
                        // One retry on a new client. If it fails too, the connection error shows
                        // the earlier run error when there is one, otherwise the upload error.
                        try
                        {
                            if (tbRun.State == CommunicationState.Faulted)
                            {
                                tbRun.Abort();
                            }
                            else
                            {
                                tbRun.Close();
                            }

                            tbRun = new TBORuntimeService(_opInfo);

                            tbRun.PutRunInfo(
                            Serialize(new object[] {
                                _opInfo.siteId,
                                _runId,
                                new TBRunData(_RTInfo)
                             })
                        );
                        }
                        catch (Exception oErr)
                        {
                            if (String.IsNullOrWhiteSpace(ExMessage)) { ExMessage = oErr.ToString(); }

                            Program.frmMain.ShowDetailMessage(HH.GetString00322("ProcessScript18") + ExMessage, frmMessage.AppStates.ConnectionError);
                        }
                    }

                    // The client is always shut down here: aborted when faulted, closed otherwise.
                    if (tbRun.State == CommunicationState.Faulted)
                    {
                        tbRun.Abort();
                    }
                    else
                    {
                        tbRun.Close();
                    }
                }

                // Clears the status bar with the value of HH.cX().
                Program.frmMain.ShowStatusMessage(HH.cX());

                // Null Out Variables
                tbRunData = null;
                tbSite = null;
                siteInfo = null;
                tbRunDataRow = null;
                asmDevTypes = null;
                clientSide = null;
                devTypeInput = null;
                devTypeOutput = null;
                devTypeArgs = null;
                DTResultsGUID = null;
                DTInputGUID = null;
                DTDetailMessageRow = null;
                DTDetailMessageRow2 = null;

                // dataObject refers only to the last user-table DataSet made in the load loop, so
                // only that one is cleared and disposed here.
                if (dataObject != null)
                {
                    dataObject.Clear();
                    dataObject.Dispose();
                }
                dataObject = null;
                oData = null;
                tmrKeepAlive = null;

                GC.Collect();
            }

            // After a caught error, ERRORLEVEL is 99. Otherwise it holds the code from the device
            // type's Read or Write.
            if (_RunInfo != null)
            {
                return _RunInfo.ERRORLEVEL;
            }
            else { return 99; }
        }

        /// <summary>
        /// Queues a path for DeleteFiles; the file stays until the run finishes without an
        /// exception.
        /// </summary>
        private void DeleteFile(string FileToDelete)
        {
            _FilesToDelete.Add(FileToDelete);
        }

        /// <summary>
        /// Paths that no longer exist are skipped. A failing File.Delete throws inside
        /// ProcessRequest's try block and turns the run into an error.
        /// </summary>
        private void DeleteFiles()
        {
            foreach (string curFile in _FilesToDelete)
            {
                if (File.Exists(curFile))
                {
                    File.Delete(curFile);
                }
            }
        }

        /// <summary>
        /// Runs a reading device type and saves its DataSet under DataKey. The return code comes
        /// from the device's Read, and progress UI is reset in every case.
        /// </summary>
        private TBGlobals.ReturnCodes RunInput(CDeviceTypeInput DevType, string DataKey)
        {
            DataSet Datainput;

            System.Reflection.EventInfo logMessage = null;
            System.Delegate handlerDelegate = null;
            TBGlobals.ReturnCodes ret = TBGlobals.ReturnCodes.OK;

            try
            {
                // Device types that implement IDeviceTypeEvents get their log and progress events
                // routed to DT_LogMessage and DT_Progress, and the progress bar is shown at 0.
                if (typeof(IDeviceTypeEvents).IsInstanceOfType(DevType))
                {
                    IDeviceTypeEvents deviceType = (IDeviceTypeEvents)DevType;
                    deviceType.LogMessage += new IDeviceTypeEvents.LogMessageEventHandler(DT_LogMessage);
                    deviceType.Progress += new IDeviceTypeEvents.ProgressEventHandler(DT_Progress);

                    Program.frmMain.ReportProgress(0);
                    Program.frmMain.DisplayProgress(true);
                }

                // A public event whose name is the resource string ProcessScript28 is also bound
                // by reflection to a method of this class with the same name. That method's
                // signature must match the event's handler type, or CreateDelegate throws and the
                // read fails.
                logMessage = DevType.GetType().GetEvents().FirstOrDefault(evt => evt.Name == HH.GetString00322("ProcessScript28"));
                if (logMessage != null)
                {
                    handlerDelegate = Delegate.CreateDelegate(logMessage.EventHandlerType, this, HH.GetString00322("ProcessScript28"));
                    logMessage.AddEventHandler(DevType, handlerDelegate);
                }

                Program.frmMain.ShowStatusMessage(HH.GetString00322("ProcessScript19"));

                // The device type supplies its own DataSet through Data(), and Read fills it. The
                // filled set is stored even when Read returns a non-OK code.
                Datainput = DevType.Data();
                ret = DevType.Read(Datainput);

                // Save DataStore

                _RunInfo.DataStore(DataKey).PutDataStore(Datainput, false);
            }
            catch (Exception ex)
            {
                // Joins the messages of the whole inner-exception chain with a resource separator,
                // records it with ERRORLEVEL 99, then rethrows. If recording fails, a new
                // exception carrying the joined message is thrown instead.
                string exError = ex.Message;
                Exception inner = ex.InnerException;
                while (inner != null)
                {
                    exError += HH.GetString00322("ProcessScript20") + inner.Message;
                    inner = inner.InnerException;
                }

                try
                {
                    _RunInfo.ErrorLog.AppendLog(exError + HH.GetString00322("ProcessScript21"));
                    _RunInfo.ERRORLEVEL = 99;
                }
                catch (Exception exErr)
                {
                    throw new Exception(exError, exErr);
                }

                throw ex;
            }
            finally
            {
                // The reflectively added handler is removed whether Read succeeded or not. The
                // progress bar is always set to 100 and hidden.
                if (logMessage != null && handlerDelegate != null)
                {
                    logMessage.RemoveEventHandler(DevType, handlerDelegate);
                }

                Program.frmMain.ReportProgress(100);
                Program.frmMain.DisplayProgress(false);
                GC.Collect();
            }

            return ret;
        }

        /// <summary>
        /// Mirror of RunInput for writing. The device's DataSet is filled from RunDataRow before
        /// Write, and no reflective event binding is done.
        /// </summary>
        private TBGlobals.ReturnCodes RunOutput(CDeviceTypeOutput DevType, RTInfo.RUNDATARow RunDataRow)
        {
            DataSet Dataoutput;
            TBGlobals.ReturnCodes ret = TBGlobals.ReturnCodes.OK;

            try
            {
                if (typeof(IDeviceTypeEvents).IsInstanceOfType(DevType))
                {
                    IDeviceTypeEvents deviceType = (IDeviceTypeEvents)DevType;
                    deviceType.LogMessage += new IDeviceTypeEvents.LogMessageEventHandler(DT_LogMessage);
                    deviceType.Progress += new IDeviceTypeEvents.ProgressEventHandler(DT_Progress);

                    Program.frmMain.ReportProgress(0);
                    Program.frmMain.DisplayProgress(true);
                }

                Program.frmMain.ShowStatusMessage(HH.GetString00322("ProcessScript22"));

                Dataoutput = DevType.Data();
                RunDataRow.GetDataStore(Dataoutput);

                ret = DevType.Write(Dataoutput);
            }
            catch (Exception ex)
            {
                // Same error handling as RunInput: join the inner messages, log with ERRORLEVEL
                // 99, rethrow to ProcessRequest.
                string exError = ex.Message;
                Exception inner = ex.InnerException;
                while (inner != null)
                {
                    exError += HH.GetString00322("ProcessScript23") + inner.Message;
                    inner = inner.InnerException;
                }

                try
                {
                    _RunInfo.ErrorLog.AppendLog(exError + HH.GetString00322("ProcessScript24"));
                    _RunInfo.ERRORLEVEL = 99;
                }
                catch (Exception exErr)
                {
                    throw new Exception(exError, exErr);
                }

                throw ex;
            }
            finally
            {
                Program.frmMain.ReportProgress(100);
                Program.frmMain.DisplayProgress(false);
                GC.Collect();
            }

            return ret;
        }

        /// <summary>
        /// Appends a device-type message to the run log of the given type and shows it. It then
        /// uploads the whole run info on a new client, so each message costs one full PutRunInfo
        /// call. Upload errors are swallowed so logging never stops the device type. Nothing
        /// happens before _RunInfo is loaded.
        /// </summary>
        private void DT_LogMessage(TBGlobals.RunDataTypes LogType, string Message)
        {
            TBORuntimeService tbRun = null;

            if (_RunInfo != null)
            {
                // Unless the message already ends with the resource string ProcessScript25,
                // ProcessScript26 is appended before logging.
                if (!Message.EndsWith(HH.GetString00322("ProcessScript25"))) { Message += HH.GetString00322("ProcessScript26"); }

                _RunInfo.Log(LogType).AppendLog(Message);

                Program.frmMain.ShowDetailMessage(Message, frmMessage.AppStates.OK);

                try
                {
                    tbRun = new TBORuntimeService(_opInfo);

                    object[] failsafe = new object[] { _opInfo.siteId, _runId, new TBRunData(_RTInfo) };
                    byte[] oData = Serialize(failsafe);
                    tbRun.PutRunInfo(oData);
                }
                catch (Exception) { }
                finally
                {
                    if (tbRun != null)
                    {
                        if (tbRun.State == CommunicationState.Faulted)
                        {
                            tbRun.Abort();
                        }
                        else
                        {
                            tbRun.Close();
                        }
                    }

                    tbRun = null;

                    GC.Collect();
                }
            }
        }

        /// <summary>
        /// Forwards a progress percentage to the worker and to the service's StepPercent, each call
        /// on a new client. BackgroundWorker.ReportProgress throws InvalidOperationException when
        /// the worker does not report progress. That exception is outside the try and reaches the
        /// device type.
        /// </summary>
        private void DT_Progress(int Percent)
        {
            TBORuntimeService tbRun = null;

            _bgWorker.ReportProgress(Percent);

            try
            {
                tbRun = new TBORuntimeService(_opInfo);

                object[] failsafe = new object[] { _opInfo.siteId, _runId, Percent };
                byte[] oData = Serialize(failsafe);
                tbRun.StepPercent(oData);
            }
            catch (Exception) { }
            finally
            {
                if (tbRun != null)
                {
                    if (tbRun.State == CommunicationState.Faulted)
                    {
                        tbRun.Abort();
                    }
                    else
                    {
                        tbRun.Close();
                    }

                    tbRun = null;

                    GC.Collect();
                }
            }
        }

        /// <summary>
        /// Keep-alive tick on a thread-pool thread: sends site and run id on a fresh client and
        /// ignores any failure, so a dropped ping never affects the job.
        /// </summary>
        private void OnTimedEvent(Object sender, ElapsedEventArgs e)
        {
            TBORuntimeService tbRun = null;

            try
            {
                tbRun = new TBORuntimeService(_opInfo);

                object[] failsafe = new object[] { _opInfo.siteId, _runId };
                byte[] oData = Serialize(failsafe);
                tbRun.KeepAlive(oData);
            }
            catch (Exception) { }
            finally
            {
                if (tbRun != null)
                {
                    if (tbRun.State == CommunicationState.Faulted)
                    {
                        tbRun.Abort();
                    }
                    else
                    {
                        tbRun.Close();
                    }
                }

                tbRun = null;

                GC.Collect();
            }
        }

        /// <summary>
        /// Builds the encrypted request body: DataContract XML of the array, then Deflate, then
        /// AES. The runtime type of each element is registered as a known type so the object[] can
        /// carry it. A null element throws on GetType. A null array returns null.
        /// </summary>
        public byte[] Serialize(object[] data)
        {
            if (data == null) { return null; }

            byte[] bSerialized = null;

            try
            {
                List<Type> knownTypes = new List<Type>();
                foreach (object curObject in data)
                {
                    if (knownTypes.Contains(curObject.GetType()) == false) { knownTypes.Add(curObject.GetType()); }
                }

                using (MemoryStream ms = new MemoryStream())
                {
                    DataContractSerializer serializer = new DataContractSerializer(data.GetType(), knownTypes);

                    AESCrypto crypto = new AESCrypto();
                    serializer.WriteObject(ms, data);

                    bSerialized = Compress(ms.ToArray());

                    // The user id string is both the key source (it must parse as a Guid) and the
                    // IV source. A non-Guid id surfaces as UnauthorizedAccessException.
                    return crypto.Encrypt(_opInfo.userId.ToString(), _opInfo.userId.ToString(), bSerialized);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                bSerialized = null;
                GC.Collect();
            }
        }

        /// <summary>
        /// Reverses Serialize: AES decrypt with the user-id key and IV, inflate, then read with the
        /// given known types. Null or empty input returns null; ProcessRequest then reads Length on
        /// the null cast, which throws NullReferenceException.
        /// </summary>
        public object Deserialize(byte[] data, Type toType, Type[] knownTypes = null)
        {
            if (data == null || data.Length == 0) { return null; }

            try
            {
                AESCrypto crypto = new AESCrypto();
                using (MemoryStream ems = new MemoryStream(Decompress(crypto.Decrypt(_opInfo.userId.ToString(), _opInfo.userId.ToString(), data))))
                {
                    DataContractSerializer deSerializer = new DataContractSerializer(toType, knownTypes);

                    return deSerializer.ReadObject(ems);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                GC.Collect();
            }
        }

        /// <summary>
        /// Raw Deflate with no gzip or zlib header. The DeflateStream must be disposed before
        /// ToArray so its final block is flushed. Disposing also closes output, but
        /// MemoryStream.ToArray still works on a closed stream.
        /// </summary>
        public static byte[] Compress(byte[] data)
        {
            MemoryStream output = null;
            MemoryStream input = null;

            try
            {
                input = new MemoryStream(data);
                output = new MemoryStream();

                using (DeflateStream dstream = new DeflateStream(output, CompressionMode.Compress))
                {
                    input.Seek(0, SeekOrigin.Begin);
                    input.CopyTo(dstream);
                }

                return output.ToArray();
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                if (output != null) { output.Close(); }
                if (input != null) { input.Close(); }

                output = null;
                input = null;

                GC.Collect();
            }
        }

        /// <summary>
        /// Inflates raw Deflate data into a new array. Input in another format throws from CopyTo
        /// and is rethrown to the caller.
        /// </summary>
        public static byte[] Decompress(byte[] data)
        {
            MemoryStream output = null;
            MemoryStream input = null;

            try
            {
                input = new MemoryStream(data);
                output = new MemoryStream();
                using (DeflateStream dstream = new DeflateStream(input, CompressionMode.Decompress))
                {
                    input.Seek(0, SeekOrigin.Begin);
                    dstream.CopyTo(output);
                }

                return output.ToArray();
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                if (output != null) { output.Close(); }
                if (input != null) { input.Close(); }

                output = null;
                input = null;

                GC.Collect();
            }
        }

        /// <summary>
        /// AES helpers. Each overload derives key and IV bytes its own way and then calls the
        /// byte-array Encrypt or Decrypt. Apart from those two, every overload turns any failure
        /// into UnauthorizedAccessException.
        /// </summary>
        public class AESCrypto
        {
            /// <summary>
            /// AesManaged defaults to CBC with PKCS7 padding. Key length picks AES-128, 192 or 256
            /// (16, 24 or 32 bytes), and the IV must be 16 bytes. FlushFinalBlock writes the
            /// padding, so 20 bytes of input yield 32 bytes and 32 bytes yield 48.
            /// </summary>
            public byte[] Encrypt(byte[] key, byte[] iv, byte[] data)
            {
                AesManaged tdes = null;
                CryptoStream cs = null;
                MemoryStream ms = null;

                try
                {
                    tdes = new AesManaged();
                    ms = new MemoryStream();
                    cs = new CryptoStream(ms, tdes.CreateEncryptor(key, iv), CryptoStreamMode.Write);

                    cs.Write(data, 0, data.Length);
                    cs.FlushFinalBlock();

                    return ms.ToArray();
                }
                catch (Exception ex)
                {
                    throw ex;
                }
                finally
                {
                    if (cs != null)
                    {
                        cs.Close();
                        cs.Dispose();
                    }
                    if (ms != null)
                    {
                        ms.Close();
                        ms.Dispose();
                    }

                    cs = null;
                    ms = null;

                    GC.Collect();
                }
            }

            /// <summary>
            /// The Guid's 16 bytes are copied, then reversed in place and appended, giving a
            /// 32-byte AES-256 key. Copying must come before Array.Reverse. The IV is the session
            /// string padded with '0' and cut to 16 characters, so "42" becomes "4200000000000000".
            /// A 36-character Guid string keeps its first 16. Non-ASCII characters would make the
            /// UTF-8 IV longer than 16 bytes and fail.
            /// </summary>
            public byte[] Encrypt(string ppId, string sessionId, byte[] data)
            {
                byte[] key = null;
                byte[] key2 = null;
                byte[] iv = null;

                try
                {
                    key = Guid.Parse(ppId).ToByteArray();
                    key2 = new byte[key.Length * 2];
                    Array.Copy(key, key2, key.Length);
                    Array.Reverse(key);
                    Array.Copy(key, 0, key2, key.Length, key.Length);
                    iv = Encoding.UTF8.GetBytes(sessionId.PadRight(16, '0').Substring(0, 16));

                    return Encrypt(key2, iv, data);
                }
                catch (Exception)
                {
                    throw new UnauthorizedAccessException();
                }
                finally
                {
                    key = null;
                    key2 = null;
                    iv = null;

                    GC.Collect();
                }
            }

            /// <summary>
            /// Same key and IV derivation as the byte overload, but with UTF-8 plaintext and a
            /// Base64 result.
            /// </summary>
            public string Encrypt(string ppId, string sessionId, string data)
            {
                byte[] key = null;
                byte[] key2 = null;
                byte[] iv = null;

                try
                {
                    key = Guid.Parse(ppId).ToByteArray();
                    key2 = new byte[key.Length * 2];
                    Array.Copy(key, key2, key.Length);
                    Array.Reverse(key);
                    Array.Copy(key, 0, key2, key.Length, key.Length);
                    iv = Encoding.UTF8.GetBytes(sessionId.PadRight(16, '0').Substring(0, 16));

                    return Convert.ToBase64String(Encrypt(key2, iv, Encoding.UTF8.GetBytes(data)));
                }
                catch (Exception)
                {
                    throw new UnauthorizedAccessException();
                }
                finally
                {
                    key = null;
                    key2 = null;
                    iv = null;

                    GC.Collect();
                }
            }

            /// <summary>
            /// Key and IV are the UTF-8 bytes of the resource format ProcessScript29 applied to
            /// siteId and to the run id. Only the last eight integer digits of the run id are used:
            /// 1234567890.5 % 100000000 = 34567890.5, truncated to 34567890. The results must be
            /// valid AES key and IV lengths.
            /// </summary>
            public string Encrypt(int siteId, decimal tbId, string data)
            {
                byte[] siteIdArr = null;
                byte[] tbIdArr = null;

                try
                {
                    siteIdArr = Encoding.UTF8.GetBytes(string.Format(HH.GetString00322("ProcessScript29"), siteId));
                    tbIdArr = Encoding.UTF8.GetBytes(string.Format(HH.GetString00322("ProcessScript29"), Math.Truncate(tbId % 100000000)));

                    return Convert.ToBase64String(Encrypt(siteIdArr, tbIdArr, Encoding.UTF8.GetBytes(data)));
                }
                catch (Exception)
                {
                    throw new UnauthorizedAccessException();
                }
                finally
                {
                    siteIdArr = null;
                    tbIdArr = null;

                    GC.Collect();
                }
            }

            /// <summary>
            /// The salt's Base64 is padded with '.' to 13 characters; an 8-byte salt encodes to 12
            /// characters, so one dot is added. Both derived values include the local day of the
            /// year, so Decrypt(string) must run on the same calendar day. The output is Base64 of
            /// the raw salt followed by the ciphertext.
            /// </summary>
            public string Encrypt(byte[] salt, string data)
            {
                byte[] iv = null;
                byte[] key = null;
                string saltString;
                List<byte> ciphertext = null;
                byte[] arrayToReturn;

                try
                {
                    saltString = Convert.ToBase64String(salt).PadRight(13, '.');
                    iv = Encoding.UTF8.GetBytes(string.Format(HH.GetString00322("ProcessScript30"), DateTime.Today.DayOfYear, saltString));
                    key = Encoding.UTF8.GetBytes(string.Format(HH.GetString00322("ProcessScript31"), DateTime.Today.DayOfYear, saltString));

                    ciphertext = new List<byte>();
                    ciphertext.AddRange(salt);
                    // The bytes named iv go in the key position and those named key in the IV
                    // position. Decrypt(string) passes them the same way, so the pair round-trips.
                    ciphertext.AddRange(Encrypt(iv, key, Encoding.UTF8.GetBytes(data)));

                    arrayToReturn = ciphertext.ToArray();

                    ciphertext.Clear();

                    return Convert.ToBase64String(arrayToReturn);
                }
                catch (Exception)
                {
                    throw new UnauthorizedAccessException();
                }
                finally
                {
                    if (ciphertext != null) { ciphertext.Clear(); }

                    iv = null;
                    key = null;
                    ciphertext = null;
                    arrayToReturn = null;

                    GC.Collect();
                }
            }

            /// <summary>
            /// Mirror of the byte Encrypt. FlushFinalBlock checks and strips the padding, so a
            /// wrong key or IV usually throws CryptographicException, which is rethrown here.
            /// </summary>
            public byte[] Decrypt(byte[] key, byte[] iv, byte[] data)
            {
                AesManaged tdes = null;
                CryptoStream cs = null;
                MemoryStream ms = null;

                try
                {
                    tdes = new AesManaged();
                    ms = new MemoryStream();
                    cs = new CryptoStream(ms, tdes.CreateDecryptor(key, iv), CryptoStreamMode.Write);

                    cs.Write(data, 0, data.Length);
                    cs.FlushFinalBlock();
                    return ms.ToArray();
                }
                catch (Exception ex)
                {
                    throw ex;
                }
                finally
                {
                    if (cs != null)
                    {
                        cs.Close();
                        cs.Dispose();
                    }
                    if (ms != null)
                    {
                        ms.Close();
                        ms.Dispose();
                    }

                    cs = null;
                    ms = null;

                    GC.Collect();
                }
            }

            /// <summary>
            /// Same Guid-based key and session-based IV as the matching Encrypt, so only data
            /// encrypted with the same pair decrypts.
            /// </summary>
            public byte[] Decrypt(string ppId, string sessionId, byte[] data)
            {
                byte[] key = null;
                byte[] key2 = null;
                byte[] iv = null;

                try
                {
                    key = Guid.Parse(ppId).ToByteArray();
                    key2 = new byte[key.Length * 2];
                    Array.Copy(key, key2, key.Length);
                    Array.Reverse(key);
                    Array.Copy(key, 0, key2, key.Length, key.Length);
                    iv = Encoding.UTF8.GetBytes(sessionId.PadRight(16, '0').Substring(0, 16));

                    return Decrypt(key2, iv, data);
                }
                catch (Exception)
                {
                    throw new UnauthorizedAccessException();
                }
                finally
                {
                    key = null;
                    key2 = null;
                    iv = null;

                    GC.Collect();
                }
            }

            /// <summary>
            /// Base64 text in, UTF-8 text out. Bad Base64, a bad Guid or bad padding all surface as
            /// UnauthorizedAccessException.
            /// </summary>
            public string Decrypt(string ppId, string sessionId, string data)
            {
                byte[] key = null;
                byte[] key2 = null;
                byte[] iv = null;
                byte[] decBytes = null;

                try
                {
                    key = Guid.Parse(ppId).ToByteArray();
                    key2 = new byte[key.Length * 2];
                    Array.Copy(key, key2, key.Length);
                    Array.Reverse(key);
                    Array.Copy(key, 0, key2, key.Length, key.Length);
                    iv = Encoding.UTF8.GetBytes(sessionId.PadRight(16, '0').Substring(0, 16));
                    decBytes = Decrypt(key2, iv, Convert.FromBase64String(data));

                    return Encoding.UTF8.GetString(decBytes, 0, decBytes.Length);
                }
                catch (Exception)
                {
                    throw new UnauthorizedAccessException();
                }
                finally
                {
                    key = null;
                    key2 = null;
                    iv = null;
                    decBytes = null;

                    GC.Collect();
                }
            }

            /// <summary>
            /// Rebuilds the site and run id key and IV exactly as the matching Encrypt does,
            /// including the eight-digit truncation of the run id.
            /// </summary>
            public string Decrypt(int siteId, decimal tbId, string data)
            {
                byte[] siteIdArr = null;
                byte[] tbIdArr = null;
                byte[] decBytes = null;

                try
                {
                    siteIdArr = Encoding.UTF8.GetBytes(string.Format(HH.GetString00322("ProcessScript29"), siteId));
                    tbIdArr = Encoding.UTF8.GetBytes(string.Format(HH.GetString00322("ProcessScript29"), Math.Truncate(tbId % 100000000)));
                    decBytes = Decrypt(siteIdArr, tbIdArr, Convert.FromBase64String(data));

                    return Encoding.UTF8.GetString(decBytes, 0, decBytes.Length);
                }
                catch (Exception)
                {
                    throw new UnauthorizedAccessException();
                }
                finally
                {
                    siteIdArr = null;
                    tbIdArr = null;
                    decBytes = null;

                    GC.Collect();
                }
            }

            /// <summary>
            /// Expects an 8-byte salt prefix, as produced by Encrypt(byte[], string) with an 8-byte
            /// salt. Input shorter than 8 bytes fails on the copy and surfaces as
            /// UnauthorizedAccessException. Ciphertext from a different day of the year will not
            /// decrypt.
            /// </summary>
            public string Decrypt(string data)
            {
                byte[] salt = null;
                byte[] decBytes;
                byte[] iv;
                byte[] key;
                byte[] decBytes2;

                try
                {
                    byte[] cipherText = Convert.FromBase64String(data);
                    salt = new byte[8];
                    Array.Copy(cipherText, 0, salt, 0, 8);
                    decBytes = new byte[cipherText.Length - 8];
                    Array.Copy(cipherText, 8, decBytes, 0, decBytes.Length);

                    string saltString = Convert.ToBase64String(salt).PadRight(13, '.');
                    iv = Encoding.UTF8.GetBytes(string.Format(HH.GetString00322("ProcessScript30"), DateTime.Today.DayOfYear, saltString));
                    key = Encoding.UTF8.GetBytes(string.Format(HH.GetString00322("ProcessScript31"), DateTime.Today.DayOfYear, saltString));
                    decBytes2 = Decrypt(iv, key, decBytes);

                    return Encoding.UTF8.GetString(decBytes2, 0, decBytes2.Length);
                }
                catch (Exception)
                {
                    throw new UnauthorizedAccessException();
                }
                finally
                {
                    salt = null;
                    decBytes = null;
                    iv = null;
                    key = null;
                    decBytes2 = null;

                    GC.Collect();
                }
            }
        }
    }
}
