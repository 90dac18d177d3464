// Example host, standing in for a web server: Debian's xsp4 does not start under its Mono. It runs
// the site folder in the ASP.NET runtime and writes the response to one request path to standard
// output, for example: mono web/bin/Host.exe XML/RSS
using System;
using System.IO;
using System.Web;
using System.Web.Hosting;

namespace Rss.Host
{
    public class Program
    {
        public static void Main(string[] args)
        {
            string site = Path.GetDirectoryName(Path.GetDirectoryName(typeof(Program).Assembly.Location));
            Create(site).Process(args[0], Console.Out);
        }

        /// <summary>Creates the ASP.NET application on the site folder, whose bin holds this assembly.</summary>
        public static Site Create(string site)
        {
            return (Site)ApplicationHost.CreateApplicationHost(typeof(Site), "/", site);
        }
    }

    public class Site : MarshalByRefObject
    {
        public void Process(string page, TextWriter output)
        {
            HttpRuntime.ProcessRequest(new SimpleWorkerRequest(page, "", output));
            output.Flush();
        }
    }
}
