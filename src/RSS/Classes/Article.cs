/*
 * In-memory article record; XMLController maps each one to ArticleToXML, using ArticleName as the
 * /news/ link segment.
 */
using System;
using System.Web;

namespace Rss.Classes
{
    public class Article
    {
        public int Id { get; set; }
        public string ArticleTitle { get; set; }
        public string ArticleName { get; set; }
        public string description { get; set; }
        public DateTime? Date { get; set; }
     }
}
