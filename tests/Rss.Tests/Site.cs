/*
 * Provides one running web site shared by every test class in the site collection. The fixture
 * launches the server, polls until error.aspx answers, and kills it through pid files on disposal.
 * Static helpers toggle menu.xml and send single requests. Test parallelization is off, so classes
 * never change the shared folder at the same time.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Threading;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Rss.Tests
{
    // The site, started once for all the tests through StartServer in the install folder, as the
    // README starts it, and stopped at the end.
    public class Site : IDisposable
    {
        /// <summary>
        /// Five levels up from the test binaries, where the Rss and StartServer folders sit side by
        /// side.
        /// </summary>
        public static readonly string Root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."));
        public static readonly string Folder = Path.Combine(Root, "Rss", "src");
        public const string Url = "http://localhost:39990/rss/";
        /// <summary>
        /// Folder whose .pid files name the server processes that Dispose kills.
        /// </summary>
        static readonly string Run = Path.Combine(Environment.GetEnvironmentVariable("TMPDIR") ?? "/tmp", "rss-site");

        public Site()
        {
            var start = new ProcessStartInfo("mono", Path.Combine(Root, "StartServer", "src", "bin", "Debug", "net48", "StartServer.exe"))
            {
                UseShellExecute = false,
                WorkingDirectory = Folder
            };
            // Lets file names be matched without regard to case, as requests like ViewItem.aspx
            // need.
            start.EnvironmentVariables["MONO_IOMAP"] = "all";
            using (var launcher = Process.Start(start))
                Assert.True(launcher.WaitForExit(10000));
            // Polls up to 120 times, 500 ms apart (about one minute). A refused connection yields
            // status 0, which keeps the loop going.
            for (var tries = 0; Get("error.aspx").Status != HttpStatusCode.OK; tries++)
            {
                Assert.True(tries < 120, "the site does not answer");
                Thread.Sleep(500);
            }
        }

        public void Dispose()
        {
            // Leaves no menu.xml behind after the run.
            SetMenu(false);
            Process.Start("sh", "-c 'kill $(cat " + Run + "/*.pid)'").WaitForExit();
        }

        public static void SetMenu(bool present)
        {
            var menu = Path.Combine(Folder, "menu.xml");
            File.Delete(menu);
            if (present) File.Copy(Path.Combine(Folder, "defmenu.xml"), menu);
        }

        public class Response
        {
            public HttpStatusCode Status;
            public string Location, ContentType, Body;
        }

        // One request, with redirects not followed.
        public static Response Get(string path)
        {
            var request = (HttpWebRequest)WebRequest.Create(Url + path);
            // Redirects are not followed, so callers can assert on the Location header.
            request.AllowAutoRedirect = false;
            request.Timeout = 120000;
            HttpWebResponse response;
            try { response = (HttpWebResponse)request.GetResponse(); }
            catch (WebException ex) when (ex.Response != null) { response = (HttpWebResponse)ex.Response; }
            catch (WebException) { return new Response(); }
            using (response)
            using (var reader = new StreamReader(response.GetResponseStream()))
                return new Response { Status = response.StatusCode, Location = response.Headers["Location"], ContentType = response.ContentType, Body = reader.ReadToEnd() };
        }
    }

    [CollectionDefinition("site")]
    public class SiteCollection : ICollectionFixture<Site> { }
}
