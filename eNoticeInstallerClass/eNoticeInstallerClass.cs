/*
 * Before installation, recursively deletes each subfolder whose name starts with "eNotice" from a
 * vendor folder under the current user's local application data. RunInstaller(true) exposes the
 * class to install tooling.
 */
using System;
using System.ComponentModel;
using System.Configuration.Install;
using System.IO;

namespace eNoticeInstallerClass
{
    [RunInstaller(true)]
    public partial class eNoticeInstallerClass : Installer
    {
        public eNoticeInstallerClass()
        {
            // Ties the cleanup to BeforeInstall, which the Installer raises ahead of its install
            // steps.
            this.BeforeInstall += this.eNoticeInstallerClass_BeforeInstall;
            this.InitializeComponent();
        }

        private void eNoticeInstallerClass_BeforeInstall(object sender, InstallEventArgs e)
        {
            // Any exception, such as the vendor folder not existing, is swallowed so installation
            // continues.
            try
            {
                string vendorFolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\\Example_Vendor\\";
                foreach (string folder in My.MyProject.Computer.FileSystem.GetDirectories(vendorFolder))
                {
                    string folderName = My.MyProject.Computer.FileSystem.GetDirectoryInfo(folder).Name;
                    // The match is case-sensitive, so "eNoticeData" is deleted but "enotice" is
                    // kept.
                    if (folderName.StartsWith("eNotice"))
                    {
                        if (Directory.Exists(vendorFolder + "\\" + folderName)) Directory.Delete(vendorFolder + "\\" + folderName, true);
                    }
                }
            }
            catch (Exception)
            {
            }
        }
    }
}
