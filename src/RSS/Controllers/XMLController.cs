/*
 * Serves two XML documents built with LINQ to XML: an RSS 2.0 feed and a sitemap urlset. Each
 * action calls a helper that creates four fixed Article objects and projects them into
 * ArticleToXML, building links from the request host plus /news/ plus ArticleName. RSS writes
 * title, description, link and pubDate for each item, while Sitemap writes only loc with a fixed
 * changefreq and priority. Both helpers read Request.Url, so they need an active HTTP request.
 */
using Rss.Classes;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.Mvc;
using System.Xml.Linq;

namespace Rss.Controllers
{
    public class XMLController : Controller
    {
        public ContentResult RSS()
        {
            IEnumerable<ArticleToXML> feed = GetRssFeed();
            // XElement expands the query inside channel so each ArticleToXML becomes one item
            // element; a null Date makes pubDate empty, otherwise it holds the UTC time in the "r"
            // (RFC 1123) pattern.
            var xmlFeed = new XDocument(new XDeclaration("1.0", "utf-8", "yes"),
            new XElement("rss",
                new XAttribute("version", "2.0"),
                new XElement("channel",
                    new XElement("title", "آخرین مطالب سایت"),
                    new XElement("link", "http://" + Request.Url.Host + "/rss"),
                        new XElement("description", "آخرین مطالب سایت من"),
                        new XElement("copyright", "(c)" + DateTime.Now.Year + ", نام سایت من.تمامی حقوق محفوظ است"),
                        from item in feed
                        select

                            new XElement("item",
                        new XElement("title", item.title),
                        new XElement("description", item.description),
                        new XElement("link", item.link),
                        new XElement("pubDate", item.Date?.ToUniversalTime().ToString("r"))))));
            // XDocument.ToString writes no XML declaration, so the response body starts at the rss
            // element.
            return Content(xmlFeed.ToString(), "text/xml");
        }

        public ContentResult Sitemap()
        {
            // Every element name below is qualified with this namespace; an unqualified child
            // would be written with xmlns="" instead of inheriting the sitemap namespace.
            XNamespace xmlns = "http://www.sitemaps.org/schemas/sitemap/0.9";

            IEnumerable<ArticleToXML> feed = GetLinks();
            var xmlFeed = new XDocument(new XDeclaration("1.0", "utf-8", "yes"), new XElement(xmlns + "urlset",
                from item in feed
                select

                    new XElement(xmlns + "url",
                new XElement(xmlns + "loc", item.link),
                 new XElement(xmlns + "changefreq", "monthly"),
                      new XElement(xmlns + "priority", "0.5"))));
            return Content(xmlFeed.ToString(), "text/xml");
        }

        public IEnumerable<ArticleToXML> GetRssFeed()
        {
            Article a1 = new Article { description = "توضیحات خلاصه مطلب", ArticleName = "ArticleName1", Date = DateTime.Now, Id = 1 };
            Article a2 = new Article { description = "توضیحات خلاصه مطلب", ArticleName = "ArticleName2", Date = DateTime.Now, Id = 2 };
            Article a3 = new Article { description = "توضیحات خلاصه مطلب", ArticleName = "ArticleName3", Date = DateTime.Now, Id = 3 };
            Article a4 = new Article { description = "توضیحات خلاصه مطلب", ArticleName = "ArticleName4", Date = DateTime.Now, Id = 4 };

            List<Article> articles = new List<Article>();
            articles.Add(a1);
            articles.Add(a2);
            articles.Add(a3);
            articles.Add(a4);

            // ToList runs the projection now, so Request.Url is read here rather than when the
            // caller enumerates the result.
            List<ArticleToXML> items =
              articles.Select(p => new ArticleToXML
              {
                  description = p.description,
                  link = "http://" + Request.Url.Host + "/news/" + p.ArticleName,
                  Date = p.Date,
                  title = p.ArticleTitle
              }).ToList();
            return items;
        }

        /// <summary>
        /// Uses the same four articles as GetRssFeed but fills only link, which is the only field
        /// Sitemap reads; the other fields stay at their defaults.
        /// </summary>
        public IEnumerable<ArticleToXML> GetLinks()
        {
            Article a1 = new Article { description = "توضیحات خلاصه مطلب", ArticleName = "ArticleName1", Date = DateTime.Now, Id = 1 };
            Article a2 = new Article { description = "توضیحات خلاصه مطلب", ArticleName = "ArticleName2", Date = DateTime.Now, Id = 2 };
            Article a3 = new Article { description = "توضیحات خلاصه مطلب", ArticleName = "ArticleName3", Date = DateTime.Now, Id = 3 };
            Article a4 = new Article { description = "توضیحات خلاصه مطلب", ArticleName = "ArticleName4", Date = DateTime.Now, Id = 4 };

            List<Article> articles = new List<Article>();
            articles.Add(a1);
            articles.Add(a2);
            articles.Add(a3);
            articles.Add(a4);

            List<ArticleToXML> items =
              articles.Select(p => new ArticleToXML
              {
                  link = "http://" + Request.Url.Host + "/news/" + p.ArticleName
              }).ToList();
            return items;
        }
    }
}
