using System.Web;
using System.Web.Mvc;
using System.Web.Routing;

namespace Rss
{
    public class MvcApplication : HttpApplication
    {
        /// <summary>
        /// Routes XML/RSS and XML/Sitemap to the XMLController actions.
        /// </summary>
        protected void Application_Start()
        {
            RouteTable.Routes.MapRoute("Default", "{controller}/{action}");
        }
    }
}
