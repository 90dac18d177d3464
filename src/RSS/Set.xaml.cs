/*
 * Lets the user choose which of the twelve news categories to subscribe to. The choice is stored
 * in setting.txt in isolated storage as one 1-based category number per line. Loading the page
 * checks the boxes listed in the file, and saving rewrites the file from the checked boxes.
 * MainPage reads the same file with the same numbering.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;
using Microsoft.Phone.Controls;
using System.IO.IsolatedStorage;
using System.IO;
using System.Windows.Navigation;

namespace Rss
{
    public partial class Set : PhoneApplicationPage
    {
        CheckBox[] checkboxes;
        public Set()
        {
            InitializeComponent();
            // A box's position in this array is its category number minus one, matching MainPage's
            // address array.
            checkboxes = new CheckBox[12] { new_1, new_2, new_3, new_4, new_5, new_6, new_7, new_8, new_9, new_10, new_11, new_12 };
        }

        private void button2_Click(object sender, RoutedEventArgs e)
        {
            NavigationService.Navigate(new Uri("/Mainpage.xaml", UriKind.Relative));
        }

        private void PhoneApplicationPage_Loaded(object sender, RoutedEventArgs e)
        {
            IsolatedStorageFile appStorage = IsolatedStorageFile.GetUserStoreForApplication();
            string filepath = "setting.txt";
            if (appStorage.FileExists(filepath))
            {
                using (StreamReader sr = new StreamReader(appStorage.OpenFile(filepath, FileMode.Open)))
                {
                    string line;
                    int i = 0;
                    while ((line = sr.ReadLine()) != null)
                    {
                        int c = int.Parse(line);
                        // A line of "5" checks new_5, and boxes not listed keep their XAML state.
                        checkboxes[c - 1].IsChecked = true;
                        i++;
                    }
                }
            }
        }

        private void button1_Click(object sender, RoutedEventArgs e)
        {
            IsolatedStorageFile appStorage = IsolatedStorageFile.GetUserStoreForApplication();
            string filepath = "setting.txt";

            // FileMode.Create truncates the file, so unchecking every box leaves it empty and
            // MainPage reports no subscriptions.
            using (StreamWriter sw = new StreamWriter(appStorage.OpenFile(filepath, FileMode.Create)))
            {
                for (int c = 0; c < 12; c++)
                {
                    if (checkboxes[c].IsChecked == true)
                    {
                       // Writes 1-based numbers, so the box at index 0 is saved as 1.
                       sw.WriteLine(c + 1);
                    }
                }
                MessageBox.Show("编辑成功");
            }
        }
    }
}
