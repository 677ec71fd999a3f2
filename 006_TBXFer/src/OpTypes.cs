/*
 * Defines six operation kinds as an enum, numbered 0 to 5 in declaration order.
 */
using System.ServiceModel;
using System.Net.Http;
using System.Windows.Forms;

using Newtonsoft.Json;
using System.Web.Http;
using Owin;
using Microsoft.Owin.Hosting;
using Newtonsoft.Json.Linq;

namespace TBXFer
{
    public enum OpTypes
    {
        /// <summary>
        /// Test is 0, so it is the default value of an unassigned OpTypes.
        /// </summary>
        Test,
        Read,
        Load,
        Map,
        Write,
        Exec
    };
}
