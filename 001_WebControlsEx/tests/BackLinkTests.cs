/*
 * Tests that a postback from the BackLink1 control on Default.aspx redirects to the referrer of
 * the earlier GET, and re-renders the page when that GET had no referrer. The test constructor
 * copies the assemblies into a site folder and has ASP.NET create PageHost in the site's own app
 * domain. Tests call PageHost across that boundary. PageHost pushes a custom worker request
 * through HttpRuntime and returns the status, Location and body as strings. Open performs the GET,
 * scrapes the hidden state fields and builds the form body for the POST.
 */
using System;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using System.Web;
using System.Web.Hosting;
using Xunit;

namespace WebControlsEx.Tests
{
    /// <summary>Runs requests for the example page inside ASP.NET, in the site's own app domain.</summary>
    public class PageHost : MarshalByRefObject
    {
        public string[] Request(string verb, string form, string referer)
        {
            var output = new StringWriter();
            var request = new Request(verb, form, referer, output);
            HttpRuntime.ProcessRequest(request);
            // Only strings come back across the app domain boundary. Location stays null when the
            // response set no Location header.
            return new[] { request.Status.ToString(), request.Location, output.ToString() };
        }
    }

    class Request : SimpleWorkerRequest
    {
        readonly string verb, referer;
        readonly byte[] body;
        public int Status;
        public string Location;

        public Request(string verb, string form, string referer, TextWriter output) : base("Default.aspx", "", output)
        {
            this.verb = verb;
            this.referer = referer;
            // A null form, as on a GET, becomes an empty body, so Content-Length reports "0".
            body = Encoding.ASCII.GetBytes(form ?? "");
        }

        public override string GetHttpVerbName() => verb;
        public override byte[] GetPreloadedEntityBody() => body;
        public override bool IsEntireEntityBodyIsPreloaded() => true;

        public override string GetKnownRequestHeader(int index)
        {
            switch (index)
            {
                case HeaderReferer: return referer;
                // The form content type is sent only for POST, so ASP.NET parses the body as form
                // fields.
                case HeaderContentType: return verb == "POST" ? "application/x-www-form-urlencoded" : null;
                case HeaderContentLength: return body.Length.ToString();
                default: return base.GetKnownRequestHeader(index);
            }
        }

        public override void SendStatus(int statusCode, string statusDescription) => Status = statusCode;

        public override void SendKnownResponseHeader(int index, string value)
        {
            // Only the Location header is kept; all other response headers are dropped.
            if (index == HeaderLocation) Location = value;
        }
    }

    public class BackLinkTests
    {
        const string Page = "http://127.0.0.1/Default.aspx";
        readonly PageHost host;

        public BackLinkTests()
        {
            string site = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site");
            // The new app domain loads PageHost from the site's bin folder. Passing true lets
            // repeated runs overwrite earlier copies.
            Directory.CreateDirectory(Path.Combine(site, "bin"));
            foreach (var assembly in new[] { "WebControlsEx.dll", "WebControlsEx.Tests.dll" })
                File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, assembly), Path.Combine(site, "bin", assembly), true);
            host = (PageHost)ApplicationHost.CreateApplicationHost(typeof(PageHost), "/", site);
        }

        /// <summary>Opens the page from the given referrer and returns the form that a click on Back posts.</summary>
        string Open(string referer)
        {
            string page = host.Request("GET", null, referer)[2];
            Assert.Contains("__doPostBack(&#39;BackLink1&#39;", page);
            string postback = "__EVENTTARGET=BackLink1&__EVENTARGUMENT=";
            // View state is base64 and can contain "+", "/" and "=". It is URL-encoded so that a
            // "+" is not read back as a space.
            foreach (Match field in Regex.Matches(page, "name=\"(__VIEWSTATE|__EVENTVALIDATION)\" id=\"\\w+\" value=\"([^\"]*)\""))
                postback += "&" + field.Groups[1].Value + "=" + HttpUtility.UrlEncode(field.Groups[2].Value);
            return postback;
        }

        [Fact]
        public void ClickRedirectsToThePageThatLedHere()
        {
            // The POST's referrer is the page itself, so a redirect to previous.aspx can only come
            // from the referrer seen on the GET.
            string[] answer = host.Request("POST", Open("http://127.0.0.1/previous.aspx?id=7"), Page);
            Assert.Equal("302", answer[0]);
            Assert.Equal("http://127.0.0.1/previous.aspx?id=7", answer[1]);
        }

        [Fact]
        public void ClickWithoutAReferrerLeavesThePageAsItIs()
        {
            string[] answer = host.Request("POST", Open(null), Page);
            Assert.Equal("200", answer[0]);
            Assert.Null(answer[1]);
            // Without a referrer the postback returns 200, and the link is still rendered.
            Assert.Contains(">Back</a>", answer[2]);
        }
    }
}
