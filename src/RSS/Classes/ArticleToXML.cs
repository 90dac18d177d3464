/*
 * Flat item shape that XMLController fills from Article and writes out as RSS item or sitemap url
 * elements.
 */
using System;
using System.Web;

namespace Rss.Classes
{
    public class ArticleToXML
    {
        public int Id { get; set; }
        public string title { get; set; }
        public string link { get; set; }
        public string description { get; set; }
        public DateTime? Date { get; set; }
    }
}
