using System;
using System.ComponentModel;
using System.Configuration.Install;
using System.IO;
using Microsoft.VisualBasic;

namespace eNoticeInstallerClass
{
    [RunInstaller(true)]
    public partial class eNoticeInstallerClass : Installer
    {
        public eNoticeInstallerClass()
        {
            // Cleanup is wired to BeforeInstall, so leftovers are removed before any new files are
            // written.
            this.BeforeInstall += this.eNoticeInstallerClass_BeforeInstall;
            __ENCList.Add(new WeakReference(this));
            this.InitializeComponent();
        }

        private void eNoticeInstallerClass_BeforeInstall(System.Object sender, System.Configuration.Install.InstallEventArgs e)
        {
            // Any failure, including a missing vendor folder that makes GetDirectories throw, is
            // caught and dropped so the install goes on.
            try
            {
                string str;
                string str1;
                str = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\\Example_Vendor\\";
                foreach (string str2 in My.MyProject.Computer.FileSystem.GetDirectories(str))
                {
                    str1 = str2;
                    str1 = My.MyProject.Computer.FileSystem.GetDirectoryInfo(str1).Name;
                    if (str1.StartsWith("eNotice"))
                    {
                        // Only subfolders whose name starts with "eNotice" are deleted,
                        // recursively with all contents; other folders under the vendor folder
                        // stay. The path is rebuilt from the vendor path and the name.
                        if (Directory.Exists(str + "\\" + str1)) Directory.Delete(str + "\\" + str1, true);
                    }
                }
            }
            catch (Exception exception)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(exception);
                System.Exception ex;
                ex = exception;
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
        }
    }
}
