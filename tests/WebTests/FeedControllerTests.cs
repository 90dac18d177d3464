/*
 * Tests run the site's XML/RSS and XML/Sitemap routes through one shared in-process ASP.NET host
 * and parse each response as XML. Get passes a page path to Site.Process, collects the text in a
 * StringWriter and parses it. The sitemap test compares its loc values with the RSS item links, so
 * both routes must list the same links in the same order.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Xunit;

namespace Rss.Tests
{
    /// <summary>Requests go through the ASP.NET runtime on the site in web/, as the example host runs them.</summary>
    public class FeedControllerTests
    {
        /// <summary>
        /// The relative path climbs five folders from the test output directory to reach web/.
        /// </summary>
        static readonly Host.Site site = Host.Program.Create(
            Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../web")));

        static XDocument Get(string page)
        {
            var output = new StringWriter();
            site.Process(page, output);
            // Any response that is not well-formed XML throws here, failing the test.
            return XDocument.Parse(output.ToString());
        }

        [Fact]
        public void RssListsFourItemsLinkedOnTheRequestsHost()
        {
            XElement rss = Get("XML/RSS").Root;
            Assert.Equal("rss", rss.Name.LocalName);
            Assert.Equal("2.0", (string)rss.Attribute("version"));
            XElement channel = rss.Element("channel");
            Assert.Equal("http://127.0.0.1/rss", (string)channel.Element("link"));
            // Range(1, 4) yields 1 to 4, so exactly four items must link to ArticleName1 through
            // ArticleName4, in that order.
            Assert.Equal(Enumerable.Range(1, 4).Select(i => "http://127.0.0.1/news/ArticleName" + i),
                channel.Elements("item").Select(item => (string)item.Element("link")));
            // RSS 2.0 readers take an item's date from pubDate, in the RFC 822 form.
            foreach (XElement item in channel.Elements("item"))
                Assert.True(DateTime.TryParseExact((string)item.Element("pubDate"), "r", CultureInfo.InvariantCulture, DateTimeStyles.None, out _));
        }

        [Fact]
        public void SitemapHoldsTheRssItemLinksInTheSitemapNamespace()
        {
            XNamespace sitemap = "http://www.sitemaps.org/schemas/sitemap/0.9";
            XElement urlset = Get("XML/Sitemap").Root;
            Assert.Equal(sitemap + "urlset", urlset.Name);
            Assert.Equal(Get("XML/RSS").Descendants("item").Select(item => (string)item.Element("link")),
                urlset.Elements(sitemap + "url").Select(url => (string)url.Element(sitemap + "loc")));
        }
    }
}
