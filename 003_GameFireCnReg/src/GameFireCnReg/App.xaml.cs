namespace GameFireCnReg {
    
    
    /// <summary>
    /// App
    /// </summary>
    public partial class App : System.Windows.Application {
        
        /// <summary>
        /// 初始化 App 类的新实例。
        /// </summary>
        public App() : 
                base() {
        }
        
        /// <summary>
        /// InitializeComponent
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("PresentationBuildTasks", "4.0.0.0")]
        public void InitializeComponent() {

            this.StartupUri = new System.Uri("WindowReg.xaml", System.UriKind.Relative);

        }
        
        /// <summary>
        /// 应用程序的入口点。
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.STAThreadAttribute()]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("PresentationBuildTasks", "4.0.0.0")]
        public static void Main() {
            GameFireCnReg.App app = new GameFireCnReg.App();
            app.InitializeComponent();
            app.Run();
        }
    }
}
