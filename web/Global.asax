<%@ Application Inherits="Rss.MvcApplication" Language="C#" %>
