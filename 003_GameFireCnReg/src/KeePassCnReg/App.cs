namespace KeePassCnReg
{
    public class App : System.Windows.Application
    {
        /// <summary>
        /// 初始化 App 类的新实例。
        /// </summary>
        public App()
            : base()
        {

        }
    }
}
