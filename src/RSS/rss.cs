namespace Rss
{
    /// <summary>
    /// One headline of MainPage's list. MainPage.xaml's item template binds these properties.
    /// </summary>
    public class rss
    {
        public string title { get; set; }
        public string time { get; set; }
        public string more { get; set; }
        public string description { get; set; }
    }
}
