/*
 * Gates startup on a registration check. The window starts hidden, derives a code from the running
 * executable's creation time, and compares it with the pair saved in user settings. When both
 * saved values match, the window closes without being shown; otherwise it appears with the trial
 * button focused. An entered code is sent to a web service, and only a reply equal to a fixed
 * string causes the current code pair to be written to settings and saved, so the next load passes
 * the check. The buy link opens a web page through the shell.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Net;
using System.IO;
using System.Diagnostics;
using System.Runtime.InteropServices;

namespace GameFireCnReg
{
    /// <summary>
    /// WindowReg.xaml 的交互逻辑
    /// </summary>
    public partial class WindowReg : System.Windows.Window
    {
        /// <summary>
        /// Show-state values passed as nShowCmd to ShellExecute; some names are aliases sharing one
        /// value, such as SW_NORMAL and SW_SHOWNORMAL both being 1.
        /// </summary>
        public enum ShowCommands : int
        {
            SW_HIDE = 0,
            SW_SHOWNORMAL = 1,
            SW_NORMAL = 1,
            SW_SHOWMINIMIZED = 2,
            SW_SHOWMAXIMIZED = 3,
            SW_MAXIMIZE = 3,
            SW_SHOWNOACTIVATE = 4,
            SW_SHOW = 5,
            SW_MINIMIZE = 6,
            SW_SHOWMINNOACTIVE = 7,
            SW_SHOWNA = 8,
            SW_RESTORE = 9,
            SW_SHOWDEFAULT = 10,
            SW_FORCEMINIMIZE = 11,
            SW_MAX = 11
        }

        [DllImportAttribute("shell32.dll")]
        private static extern IntPtr ShellExecute(IntPtr hwnd, String lpOperation, String lpFile, String lpParameters, String lpDirectory, ShowCommands nShowCmd);

        /// <summary>
        /// XORs each character code with 9, so the output keeps the input's length and applying it
        /// twice gives back the input; for example '1' (49) becomes '8' (56), and '8' becomes '1'
        /// again. Empty input returns an empty string.
        /// </summary>
        public string Encode(string value)
        {
            string strTemp = "";

            char[] charArray = value.ToCharArray();

            foreach (char charTemp in charArray)
            {
                char charTep = (char)((int)charTemp ^ 9);
                strTemp += charTep;
            }

            return strTemp;
        }
        /// <summary>
        /// 构造函数
        /// </summary>
        public WindowReg()
        {
            this.InitializeComponent();
        }


        private void Window_Loaded(object sender, RoutedEventArgs e)
        {

            // Kept hidden until the check decides whether the window should be seen at all.
            this.Visibility = Visibility.Hidden;
            FileInfo theFileInfo = new FileInfo(System.Diagnostics.Process.GetCurrentProcess().MainModule.FileName);
            string sMachineCode = Encode(theFileInfo.CreationTime.ToString());
            string sMachineCode2 = GameFireCnReg.Properties.Settings.Default.GameFireCnMachineCode;
            string sRegisterCode = GameFireCnReg.Properties.Settings.Default.GameFireCnRegisterCode;

            // Registration holds only when the saved machine code equals the one computed now and
            // the saved register code is the encoded machine code; because encoding twice undoes
            // itself, that register code is the plain creation-time text. Both settings default to
            // empty, so the check fails until a registration has been saved.
            if (sMachineCode != sMachineCode2 || sRegisterCode != Encode(sMachineCode2))
            {
                buttonTry.Focus();
                this.Visibility = Visibility.Visible;
            }
            else
            {
                this.Close();
            }

        }

        private void buttonReg_Click(object sender, RoutedEventArgs e)
        {
            try
            {
            // Nothing is sent when the box is empty.
            if (string.IsNullOrEmpty(textBoxRegCode.Text))
            {

                System.Windows.MessageBox.Show("请输入注册码。", "提示"
                                , MessageBoxButton.OK, MessageBoxImage.Information);
                textBoxRegCode.Focus();
                return;
            }
            HttpWebRequest theRequest = (System.Net.HttpWebRequest)HttpWebRequest.Create("http://www.softreg.example/register/gamefirecn/?rcode=" + textBoxRegCode.Text);
            HttpWebResponse theResponse = (System.Net.HttpWebResponse)theRequest.GetResponse();

            Stream myStream = theResponse.GetResponseStream();
            StreamReader myReader = new StreamReader(myStream);
            string returnValue = myReader.ReadToEnd();

            // Success depends only on the whole response body equalling this fixed text.
            if ((returnValue == "62a87c"))
            {
                FileInfo theFileInfo = new FileInfo(System.Diagnostics.Process.GetCurrentProcess().MainModule.FileName);
                string sMachineCode = Encode(theFileInfo.CreationTime.ToString());
                
                // Stores exactly the pair Window_Loaded expects, so a later load with the same
                // executable creation time passes the check.
                GameFireCnReg.Properties.Settings.Default.GameFireCnMachineCode = sMachineCode;
                GameFireCnReg.Properties.Settings.Default.GameFireCnRegisterCode = Encode(sMachineCode);
                GameFireCnReg.Properties.Settings.Default.Save();

                System.Windows.MessageBox.Show("恭喜，注册成功。", "注册成功"
                    , MessageBoxButton.OK, MessageBoxImage.Information);
                this.Close();

            }
            else
            {
                System.Windows.MessageBox.Show("注册失败，请输入正确的注册码。", "注册失败"
                    , MessageBoxButton.OK, MessageBoxImage.Error);
            }
            myReader.Close();
            myStream.Close();
            theResponse.Close();
            }
            catch
            {
                // Any failure in sending the request, reading the response or saving settings ends
                // here with one generic message.
                System.Windows.MessageBox.Show("未知的错误。", "错误", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        private void BuyRegCode_MouseUp(object sender, MouseButtonEventArgs e)
        {
            // Passing a web address with the open verb lets the shell hand it to its default
            // handler without activating the new window.
            ShellExecute(IntPtr.Zero, "open", "http://www.softreg.example/buy/gamefirecn/", "", "", ShowCommands.SW_SHOWNOACTIVATE);  
        }

        private void buttonTry_Click(object sender, RoutedEventArgs e)
        {
            // Closing without registering leaves the settings unchanged.
            this.Close();
        }
    }

}
