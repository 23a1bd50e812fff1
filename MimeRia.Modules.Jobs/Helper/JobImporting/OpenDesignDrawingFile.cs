/*
 * Shows a file-open dialog for design drawings and returns the chosen paths. ConfigService must be
 * set before Open, because the starting directory comes from it. The title, filter and filter
 * index come from the application config. Errors while setting these up are swallowed, so the
 * dialog still shows with whatever settings were applied.
 */
using MimeRia.Infrastructure;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.JalriTo;
using System;
using System.IO;
using System.Windows.Forms;


namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
    public class OpenDesignDrawingFile
    {
        private RenvoRaConfigService configService;
        public RenvoRaConfigService ConfigService
        {
            get { return configService; }
            set { configService = value; }
        }

        /// <summary>
        /// Private constructor; GetInstance returns a new instance each time.
        /// </summary>
        private OpenDesignDrawingFile()
        {
        }

        public static OpenDesignDrawingFile GetInstance()
        {
            return new OpenDesignDrawingFile();
        }

        /// <summary>
        /// Reads lines until ReadLine returns null and discards them, leaving the reader at the end
        /// of the stream.
        /// </summary>
        public void WriteOutFile(StreamReader DesignDrawingReader)
        {
            string inputLine;
            do
            {
                inputLine = DesignDrawingReader.ReadLine();
                if (inputLine == null)
                    break;
            }
            while (true);
        }

        /// <summary>
        /// Opens the file to import.
        /// </summary>
        /// <param name="filenames"></param>
        /// 
        public bool Open(out string[] filenames, bool AllowMultiselect)
        {
            // filenames stays null unless the user confirms the dialog.
            filenames = null;
            OpenFileDialog OpenFile = null;
            //initialize OpenFileDialog
            try
            {
                OpenFile = new OpenFileDialog();

            }
            catch (Exception)
            {
            }

            //set props of OpenFileDialog
            try
            {
                // When true, the dialog starts in the last directory saved by the import mediator;
                // otherwise it starts in the configured initial directory.
                OpenFile.RestoreDirectory = bool.Parse(configService.GetConfigValue(Infrastructure.Interface.Constants.Configs.OpenDesignDrawingRestoreDirectory.Name).NewValue);
                
                if (OpenFile.RestoreDirectory)
                {
                    OpenFile.InitialDirectory = configService.GetConfigValue(Infrastructure.Interface.Constants.Configs.OpenDesignDrawingCurrentDirectory.Name).NewValue;

                }
                else
                {
                    OpenFile.InitialDirectory = configService.GetConfigValue(Infrastructure.Interface.Constants.Configs.OpenDesignDrawingInitialDirectory.Name).NewValue;

                }

                // Collapses doubled backslashes that come from the stored path text into single
                // ones; a leading network share prefix keeps its two backslashes.
                if (OpenFile.InitialDirectory.StartsWith("\\\\"))
                    OpenFile.InitialDirectory = "\\\\" + OpenFile.InitialDirectory.TrimStart('\\').Replace("\\\\", "\\");
                else
                    OpenFile.InitialDirectory = OpenFile.InitialDirectory.Replace("\\\\", "\\");
                OpenFile.Title = (string)AppConfig.GetInstance().OpenDesignDrawingDialog["Title"];
                OpenFile.Filter = (string)AppConfig.GetInstance().OpenDesignDrawingDialog["Filter"];
                // OpenFileDialog counts FilterIndex from 1, so the configured value selects an
                // entry in Filter by that numbering.
                OpenFile.FilterIndex = int.Parse(AppConfig.GetInstance().OpenDesignDrawingDialog["FilterIndex"].ToString());

                //if multi job import, allow multi file select
                OpenFile.Multiselect = AllowMultiselect;
                   
            }

            catch (Exception)
            {
            }

            //show the dialog
            DialogResult result = OpenFile.ShowDialog();

            // With Multiselect off, FileNames holds a single path.
            if (result == DialogResult.OK)
            {
                filenames = OpenFile.FileNames;
                return true;
            }
            // Cancel or close returns false with filenames still null.
            return false;

        }
    }
}
