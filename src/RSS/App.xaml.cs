/*
 * Sets up the phone application. The constructor hooks the global unhandled-exception handler,
 * loads the XAML, then builds the root frame; only while a debugger is attached does it turn on
 * the frame-rate counter and disable idle detection. InitializePhoneApplication creates the
 * PhoneApplicationFrame without showing it. On the frame's first Navigated event,
 * CompleteInitializePhoneApplication makes it the RootVisual and unhooks itself, so the frame
 * appears once the first page has loaded. Navigation failures and unhandled exceptions only break
 * into an attached debugger, and the lifecycle handlers are empty.
 */
using System.Diagnostics;
using System.Resources;
using System.Windows;
using System.Windows.Markup;
using System.Windows.Navigation;
using Microsoft.Phone.Controls;
using Microsoft.Phone.Shell;

namespace Rss
{
    public partial class App : Application
    {
        /// <summary>
        /// 提供对电话应用程序的根框架的轻松访问。
        /// </summary>
        /// <returns>电话应用程序的根框架。</returns>
        public PhoneApplicationFrame RootFrame { get; private set; }

        /// <summary>
        /// 构造对象应用程序类。
        /// </summary>
        public App()
        {
            // 全局异常处理程序。
            UnhandledException += Application_UnhandledException;

            // 标准 Silverlight 初始化
            InitializeComponent();

            // 电话特定的初始化
            InitializePhoneApplication();

            // 显示图形分析信息，同时调试。
            if (Debugger.IsAttached)
            {
                // 显示当前的帧速率计数器。
                Application.Current.Host.Settings.EnableFrameRateCounter = true;

                // 调试时禁用应用程序空闲检测，以免屏幕关闭。
                PhoneApplicationService.Current.UserIdleDetectionMode = IdleDetectionMode.Disabled;
            }
        }

        // 代码·要在应用程序启动之前执行的应用程序（例如从我的菜单和点击）执行,。
        // 此代码将不执行，当应用程序重新激活
        private void Application_Launching(object sender, LaunchingEventArgs e)
        {
        }

        // 代码·要在应用程序激活（从任务切换到运行，请输入运行）之前执行。
        // 此代码将不执行，当应用程序第一次启动
        private void Application_Activated(object sender, ActivatedEventArgs e)
        {
        }

        // 代码·要在应用程序被去激活（切换到其他应用程序或操作系统主屏幕）之前执行。
        // 此代码将不执行，当应用程序被关闭
        private void Application_Deactivated(object sender, DeactivatedEventArgs e)
        {
        }

        // 代码·要在应用程序正在关闭（例如用户点击后退执行）之前执行。
        // 此代码将不执行，当应用程序已被去激活
        private void Application_Closing(object sender, ClosingEventArgs e)
        {
        }

        // 代码·要在任何未处理的异常被内导航失败之前执行。
        private void RootFrame_NavigationFailed(object sender, NavigationFailedEventArgs e)
        {
            // Handled is never set on the event args, so without a debugger this handler does
            // nothing further with the failure.
            if (Debugger.IsAttached)
            {
                // 出现一个导航失败则中断执行。
                Debugger.Break();
            }
        }

        // 代码·对任何的未处理的异常之前执行。
        private void Application_UnhandledException(object sender, ApplicationUnhandledExceptionEventArgs e)
        {
            // e.Handled stays false in both branches, so this handler never marks the exception as
            // handled.
            if (Debugger.IsAttached)
            {
                // 出现一个未处理的异常则中断执行。
                Debugger.Break();
            }
        }

        #region Phone application initialization

        // 避免双重初始化
        private bool phoneApplicationInitialized = false;

        // 不要添加其他此方法和特性之间的事件处理程序。
        // 完全初始化需要一个完整的手机需要它的会话启动时使用。
        private void InitializePhoneApplication()
        {
            // A second call returns here instead of replacing RootFrame and attaching the same
            // handlers again.
            if (phoneApplicationInitialized)
                return;

            // 创建框架但不设置为 RootVisual；这允许，并在初始化期间将其保持非活动状态在初始屏幕后返回。
            RootFrame = new PhoneApplicationFrame();
            // Subscribed before any navigation, so the first completed navigation is what makes
            // the frame the visual root.
            RootFrame.Navigated += CompleteInitializePhoneApplication;

            // 处理导航故障
            RootFrame.NavigationFailed += RootFrame_NavigationFailed;

            // Set only after both handlers are attached.
            phoneApplicationInitialized = true;
        }

        // 不要添加其他此方法和特性之间的事件处理程序。
        // 完全初始化需要一个完整的手机需要它的会话启动时使用。
        private void CompleteInitializePhoneApplication(object sender, NavigationEventArgs e)
        {
            // 设置根访问给框架，这样的话，应用程序可以被激活。
            if (RootVisual != RootFrame)
                RootVisual = RootFrame;

            // 移除此处理程序，因为已不再是必需的。
            RootFrame.Navigated -= CompleteInitializePhoneApplication;
        }

        #endregion
    }
}
