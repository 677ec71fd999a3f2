/*
 * Property bag describing one operation: site, operation type, user GUID, run id and key.
 */
using System;
using PELVORIO;

namespace TBXFer
{

    public class OpInfo
    {

        public int siteId { get; set; }
        public OpTypes opType { get; set; }
        public Guid userId { get; set; }
        public string runId { get; set; }
        public string Key { get; set; }
    }

}
