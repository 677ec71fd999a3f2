// Stand-in for the product's designer and server side behind the transfer program's Read and Write:
// a site with a user table and a script item whose layout has a delimited read step and write step.
// The steps' device classes come from the project's compiler and are compiled with the layout's and
// the user table's typed DataSets, as the designer would; a run holds, per operation key, the device
// arguments (DevTypeArgs; those of the read step name the user table) and the compiled assembly, and the
// user table's data. Read puts its data in the run's data store; Write takes it from there.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using Microsoft.CodeAnalysis;
using Microsoft.CodeAnalysis.VisualBasic;
using Newtonsoft.Json;
using PELVORIO;
using TBXFer;

namespace StandIn
{
    public static class XferRuns
    {
        public const int SiteId = 9;
        public const string DataKey = "Data";
        public const string TableKey = "UnitsData";
        public static readonly Guid UserId = new Guid("9a0f3d52-6c1e-4b7a-8d2f-0e5b7c1a2f39");

        static SiteInfo site;
        static RTScripts.RUNTIMESCRIPTRow script;
        static RTScripts.RUNTIMESCRIPTOPRow readOp, writeOp;
        static UserTables.TABLELAYOUTRow table;
        static byte[] assembly;

        // The site with its user table, its layout (a header and detail lines), its read and write steps and their compiled classes.
        public static void Build()
        {
            if (site != null) return;
            SiteInfo s = new SiteInfo();
            s.CreateSite(SiteId, "Transfer site", true);
            s.DisableEventRaising();
            Layout.DATALAYOUTRow layout = Orders(s);
            table = s.TBUserTables.TABLELAYOUT.AddTableLayout(SiteId, "Units", (int)TBGlobals.UserTableTypes.Table, null, 0);
            table.AddField("Code", null, null, null, TBGlobals.DataTypes.String, 4, 0, true, 1);
            table.AddField("Name", null, null, null, TBGlobals.DataTypes.String, 20, 0, false, 2);
            table.GenerateCode();

            script = s.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("Transfer").AddScript("Orders");
            RTScripts.RUNTIMESCRIPTITEMRow item = script.AddScriptItem(TBGlobals.RTScriptItemTypes.Data);
            item.Layout = layout;
            readOp = item.AddScriptOp(TBGlobals.RTScriptItemOps.Read);
            ((CScriptReadOpProperties)readOp.OpProperties()).DeviceType = TBGlobals.DevTypes.DelimFile;
            writeOp = item.AddScriptOp(TBGlobals.RTScriptItemOps.Write);
            ((CScriptWriteOpProperties)writeOp.OpProperties()).DeviceType = TBGlobals.DevTypes.DelimFile;
            readOp.GenerateCode();
            writeOp.GenerateCode();
            assembly = Compile(layout.DSSource, table.DSSource, table.TblMethods, readOp.Source, writeOp.Source);
            s.AcceptChanges();
            lock (Store.Lock) Store.Sites[SiteId] = s;
            site = s;
        }

        // The layout Orders on the site: a header (type H, batch) and detail lines (type L, quantity, name, unit price).
        public static Layout.DATALAYOUTRow Orders(SiteInfo s)
        {
            Layout.DATALAYOUTRow layout = s.TBLayout.DATALAYOUT.AddDataLayout(s.SiteRow().SITEID, "Orders");
            Layout.RECORDRow head = layout.RecordSet.AddRecord("Head", null, TBGlobals.RecTypes.Header);
            head.AddField("Type", null, "H", "", TBGlobals.FieldTypes.Standard, TBGlobals.DataTypes.String, 1, 0, true, true, TBGlobals.BreakTypes.Accumulate);
            head.AddField("Batch", null, null, "", TBGlobals.FieldTypes.Standard, TBGlobals.DataTypes.String, 6, 0, false, true, TBGlobals.BreakTypes.Accumulate);
            Layout.RECORDRow line = layout.RecordSet.AddRecord("Line", null, TBGlobals.RecTypes.Detail);
            line.AddField("Type", null, "L", "", TBGlobals.FieldTypes.Standard, TBGlobals.DataTypes.String, 1, 0, true, true, TBGlobals.BreakTypes.Accumulate);
            line.AddField("Qty", null, null, "", TBGlobals.FieldTypes.Standard, TBGlobals.DataTypes.Integer, 4, 0, false, true, TBGlobals.BreakTypes.Accumulate);
            line.AddField("Name", null, null, "", TBGlobals.FieldTypes.Standard, TBGlobals.DataTypes.String, 5, 0, false, true, TBGlobals.BreakTypes.Accumulate);
            line.AddField("Unit Price", null, null, "", TBGlobals.FieldTypes.Standard, TBGlobals.DataTypes.Decimal, 7, 2, false, true, TBGlobals.BreakTypes.Accumulate);
            layout.GenerateCode();
            return layout;
        }

        public static byte[] Compile(params string[] sources)
        {
            IEnumerable<MetadataReference> refs = new[] { "mscorlib", "System", "System.Core", "System.Data", "System.Data.DataSetExtensions", "System.Xml", "System.Runtime.Serialization", "System.ServiceModel", "Microsoft.VisualBasic" }
                .Select(n => Assembly.Load(n + ", Version=" + (n == "Microsoft.VisualBasic" ? "10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" : "4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")))
                .Concat(new[] { typeof(TBGlobals).Assembly })
                .Select(a => (MetadataReference)MetadataReference.CreateFromFile(a.Location));
            VisualBasicCompilation compilation = VisualBasicCompilation.Create("XferDevices" + Guid.NewGuid().ToString("N"),
                sources.Select(src => VisualBasicSyntaxTree.ParseText(src)), refs, new VisualBasicCompilationOptions(OutputKind.DynamicallyLinkedLibrary));
            using (MemoryStream stream = new MemoryStream())
            {
                var result = compilation.Emit(stream);
                if (!result.Success) throw new InvalidOperationException(string.Join("\n", result.Diagnostics.Where(d => d.Severity == DiagnosticSeverity.Error)));
                return stream.ToArray();
            }
        }

        // A run of the site's script: per operation key its device arguments (the class to create, the
        // data-store key of the data, the file, for Read the user table and its data-store key), the
        // compiled assembly under the class's name and the user table's rows.
        public static decimal NewRun(string readFile, string writeFile)
        {
            Build();
            lock (Store.Lock)
            {
                RTInfo.RUNINFORow run = Store.NewRun(SiteId, script.ID, UserId, r =>
                {
                    Args(r, OpTypes.Read, readOp, readFile);
                    Args(r, OpTypes.Write, writeOp, writeFile);
                    DataSet units = table.Schema;
                    units.Tables[0].Rows.Add(1m, "KG", "Kilogram");
                    r.DataStore(TableKey).PutDataStore(units, false);
                });
                run.Table.DataSet.AcceptChanges();
                Store.FindRun(SiteId, run.ID).OpKeys = new[] { OpTypes.Read.ToString(), OpTypes.Write.ToString() };
                return run.ID;
            }
        }

        static void Args(RTInfo.RUNINFORow run, OpTypes op, RTScripts.RUNTIMESCRIPTOPRow step, string fileName)
        {
            DevTypeArgs args = new DevTypeArgs();
            args.DTProps.AddDTPropsRow("ProcessScript7", step.SourceName());
            args.DTProps.AddDTPropsRow("ProcessScript9", DataKey);
            args.DTProps.AddDTPropsRow("FileName", fileName);
            if (op == OpTypes.Read) args.DTTables.AddDTTablesRow(table.NAME, Encoding.ASCII.GetBytes(TableKey));
            run.DataStore(op.ToString()).PutDataStore(args, false);
            run.DataStore(step.SourceName()).DATAVALUE = assembly;
        }

        // The processInfo of a request for the operation on the run, as a caller sends it.
        public static string ProcessInfo(OpTypes op, decimal runId)
        {
            string json = JsonConvert.SerializeObject(new OpInfo { siteId = SiteId, opType = op, userId = UserId, runId = runId.ToString(CultureInfo.InvariantCulture), Key = op.ToString() });
            return Uri.EscapeDataString(Convert.ToBase64String(Encoding.UTF8.GetBytes(json)));
        }

        // Builds the site and one run, and prints the requests that read, write and fail to read.
        public static void Start(string folder)
        {
            Build();
            decimal run = NewRun(Path.Combine(folder, "in.csv"), Path.Combine(folder, "out.csv"));
            decimal missing = NewRun(Path.Combine(folder, "missing.csv"), Path.Combine(folder, "missing-out.csv"));
            Console.WriteLine("Transfer site {0}, run {1}: reads {2}, writes {3}", SiteId, run, Path.Combine(folder, "in.csv"), Path.Combine(folder, "out.csv"));
            Console.WriteLine("  Read:  http://localhost:9700/api/process?processInfo=" + ProcessInfo(OpTypes.Read, run));
            Console.WriteLine("  Write: http://localhost:9700/api/process?processInfo=" + ProcessInfo(OpTypes.Write, run));
            Console.WriteLine("Transfer site {0}, run {1} reads a missing file:", SiteId, missing);
            Console.WriteLine("  Read:  http://localhost:9700/api/process?processInfo=" + ProcessInfo(OpTypes.Read, missing));
        }

        // The run's log, error log and data store, as the stand-in holds them.
        public static RTInfo.RUNINFORow Run(decimal runId)
        {
            return Store.FindRun(SiteId, runId).Info.RUNINFO.FindByID(runId);
        }
    }
}
