/*
 * Builds the news list from the Bing News RSS feeds chosen on the Set page. Each time the page
 * loads, it empties the shared list and reads the category numbers saved in setting.txt in
 * isolated storage, one per line. It then starts one asynchronous download per number. Each
 * finished download is parsed, and its items are appended to the same collection, so feeds show up
 * in the order they complete. The More image toggles an item's Description panel and swaps its
 * icon, and the Detail image opens the Detail page with the text of the item's Url block.
 */
using System;
using System.Collections.ObjectModel;
using System.IO;
using System.IO.IsolatedStorage;
using System.Linq;
using System.Net;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows.Input;
using System.Windows.Media.Imaging;
using System.Windows.Navigation;
using System.Xml.Linq;
using Microsoft.Phone.Controls;
using Microsoft.Phone.Shell;

namespace Rss
{
    public partial class MainPage : PhoneApplicationPage
    {
        /// <summary>
        /// Shared by every download callback; each completed feed adds to it, and it is emptied
        /// only when the page loads.
        /// </summary>
        private ObservableCollection<rss> rsses = new ObservableCollection<rss>();
        /// <summary>
        /// Holds the body of the most recently completed download, and GetRss parses this field
        /// rather than its parameter.
        /// </summary>
        private string xml;

        /// <summary>
        /// Indexed by saved category number minus one: number 1 is the unfiltered feed, and numbers
        /// 2 to 12 add a News.Category filter.
        /// </summary>
        private string[] address = new string[12];
        // 构造函数
        public MainPage()
        {
            InitializeComponent();

            xml = null;

            address[0] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&Query=";
            address[1] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_China&Query=";
            address[2] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_World&Query=";
            address[3] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_Business&Query=";
            address[4] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_Sports&Query=";
            address[5] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_Entertainment&Query=";
            address[6] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_ScienceAndTechnology&Query=";
            address[7] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_LifeStyle&Query=";
            address[8] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_Education&Query=";
            address[9] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_Auto&Query=";
            address[10] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_Military&Query=";
            address[11] = "http://api.bing.com/rss.aspx?Source=News&Market=zh-CN&Version=2.0&News.Category=rt_Health&Query=";
        }

        private void PhoneApplicationPage_Loaded(object sender, RoutedEventArgs e)
        {
            // Loaded fires again on the way back from the Set page, so the list is refilled.
            rsses.Clear();
            IsolatedStorageFile appStorage = IsolatedStorageFile.GetUserStoreForApplication();
            string filepath="setting.txt";
            if (appStorage.FileExists(filepath))
            {
                using (StreamReader sr = new StreamReader(appStorage.OpenFile(filepath, FileMode.Open)))
                {
                    string line;
                    int i = 0;
                    while ((line = sr.ReadLine()) != null)
                    {
                        WebClient client = new WebClient();
                        client.DownloadStringCompleted += new DownloadStringCompletedEventHandler(client_DownloadStringCompleted);
                        // A saved line of "3" selects address[2], the rt_World feed. Each line
                        // gets its own WebClient, so downloads can overlap, and all of them report
                        // to the same handler.
                        client.DownloadStringAsync(new Uri(address[int.Parse(line) - 1]));
                        i++;
                    }
                    // i counts the lines read, so an existing but empty file shows the same
                    // message as a missing one.
                    if (i == 0)
                        MessageBox.Show("您当前没有订阅任何咨询！");
                }
            }
            else
                MessageBox.Show("您当前没有订阅任何咨询！");
        }

        void client_DownloadStringCompleted(object sender, DownloadStringCompletedEventArgs e)
        {
            // Cleared first, so a failed download shows the message and no earlier feed is parsed again.
            xml = null;
            try
            {
                // e.Result throws when the download failed or was cancelled.
                xml = e.Result;
            }
            catch
            {
                MessageBox.Show("网络连接失败,请稍后再试！");
            }
            if(xml!=null)
                GetRss(xml);

        }
        private void GetRss(string s)
        {
            // Expects the RSS 2.0 shape: a root holding a channel element, which holds the item
            // elements.
            XElement xml1 = XElement.Parse(xml);
            var list = from items in xml1.Element("channel").Elements("item")
                      select items;
            foreach (XElement item in list)
            {
                rss r = new rss();
                // Each item needs title, pubDate, link and description children; Value gives their
                // text content.
                r.title = item.Element("title").Value ;
                r.time = item.Element("pubDate").Value ;
                r.more = item.Element("link").Value ;
                r.description = item.Element("description").Value;
                rsses.Add(r);
            }
            // Each feed assigns the same collection again; items added later reach the list
            // through the ObservableCollection's change notifications.
            this.rss.ItemsSource = rsses; 
        }

        private void More_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            Image img = (Image)sender;
            // Walks up the item template from the tapped image to its outer panel, and the search
            // for Description starts there.
            StackPanel sp1 = (StackPanel)img.Parent;
            StackPanel sp2 = (StackPanel)sp1.Parent;
            StackPanel sp3 = (StackPanel)sp2.FindName("Description");
            // A collapsed description shows the download icon, and an expanded one shows the
            // upload icon.
            if (sp3.Visibility == Visibility.Visible)
            {
                sp3.Visibility = Visibility.Collapsed;
                img.Source = new BitmapImage(new Uri("/Images/appbar.download.rest.png", UriKind.Relative));
            }
            else
            {
                sp3.Visibility = Visibility.Visible;
                img.Source = new BitmapImage(new Uri("/Images/appbar.upload.rest.png", UriKind.Relative));
            }
        }
        
        private void ApplicationBarIconButton_Click(object sender, EventArgs e)
        {
            NavigationService.Navigate(new Uri("/Set.xaml", UriKind.Relative));
        }

        private void Detail_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            Image img = (Image)sender;
            StackPanel sp1 = (StackPanel)img.Parent;
            // Url is looked up from the panel that holds the tapped image.
            TextBlock tb = (TextBlock)sp1.FindName("Url");
            // The link is escaped so its own ? and & characters stay inside the uri query value; a
            // null Text becomes an empty value.
            string url = "/Detail.xaml?uri=" + Uri.EscapeDataString(tb.Text ?? "");
            NavigationService.Navigate(new Uri(url, UriKind.Relative));
        }
    }
}
