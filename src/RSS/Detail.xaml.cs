/*
 * Shows a web page inside the page's browser control: on load it reads the "uri" query value,
 * which MainPage escapes when building the link, and navigates the browser there.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;
using Microsoft.Phone.Controls;

namespace Rss
{
    public partial class Detail : PhoneApplicationPage
    {
        public Detail()
        {
            InitializeComponent();
        }

        private void PhoneApplicationPage_Loaded(object sender, RoutedEventArgs e)
        {
            string url = "";
            NavigationContext.QueryString.TryGetValue("uri", out url);

            webBrowser1.Navigate(new Uri(url));
        }
    }
}
