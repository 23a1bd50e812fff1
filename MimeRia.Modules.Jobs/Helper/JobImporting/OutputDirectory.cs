/*
 * Resolves and creates the folders that job import output is written to, and shares one instance
 * that GetInstance hands out. Each GetInstance call first recomputes the static base path: the
 * configured reports directory, or the application base directory if that is empty or missing,
 * followed by the configured main folder. Setting OutputFolderName creates a timestamped folder
 * under that base path and caches it as FinalDirectory. FinalTempDirectory is a Temp subfolder of
 * it. GetInstance must run before any folder is built, because the base path is only set there.
 */
using System;
using System.IO;
using System.Text;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Helper;
using Strings = Microsoft.VisualBasic.Strings;
using DateAndTime = Microsoft.VisualBasic.DateAndTime;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
    public class OutputDirectory
    {
        public const string WHATIFFOLDER = "WhatIfs";

        private string _outputFolderName;
        private string _finalDirectory;
        private string _finalTempDirectory;

        #region Directory, final and final temp

        public string FinalDirectory
        {
            get
            {
                // On the first read with no folder name set, the name falls back to DEFAULT and a
                // timestamped folder is created; later reads return the cached path until
                // OutputFolderName is assigned again.
                if (_finalDirectory == null)
                {
                    _outputFolderName = "DEFAULT";
                    CreateFinalDirectory();
                }

                return _finalDirectory;
            }
        }

        public string FinalTempDirectory
        {
            get
            {
                // Built once from FinalDirectory plus Temp and then cached, so it is not rebuilt
                // when a later OutputFolderName assignment replaces the final directory.
                if (_finalTempDirectory == null)
                {
                    CreateFinalTempDirectory("Temp");
                }

                return _finalTempDirectory;
            }
        }

        /// <summary>
        /// Static, so every GetInstance call overwrites it for the one shared instance; it always
        /// ends with a backslash.
        /// </summary>
        private static string _path;

        public string Path
        {
            get { return _path; }
        }

        #endregion

        public string OutputFolderName
        {
            get
            {
                return _outputFolderName;
            }
            set
            {
                _outputFolderName = value;
                // Each assignment creates a folder stamped with the current time, so assigning the
                // same name again in a later second gives a new folder.
                CreateFinalDirectory();
            }
        }

        public string ReportOutputFolderName
        {
            get
            {
                // Computed on every read from the current clock, so two reads a second apart
                // return different names.
                return GetFinalDirectoryName();
            }
        }

        private OutputDirectory()
        {

        }

        public static OutputDirectory GetInstance()
        {
            _path = GetPath();
            // The nested class's static constructor creates the instance on first access, and the
            // runtime runs type initialization only once.
            return NestedInstance.INSTANCE;
        }


        private static string GetPath()
        {
            string tempPath = bribeLioUtility.GetiLevelWorkItem().CutConfigService.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.ProductionReportsDirectory.Name).NewValue;

            if (string.IsNullOrEmpty(tempPath))
                tempPath = AppDomain.CurrentDomain.BaseDirectory;

            // A configured directory that does not exist falls back to the base directory instead
            // of being created.
            if (!new DirectoryInfo(tempPath).Exists)
                tempPath = AppDomain.CurrentDomain.BaseDirectory;

            if (!tempPath.EndsWith("\\"))
                tempPath += "\\";

            string mainFolder = (string) AppConfig.GetInstance().SawFile["MainFolder"];

            if (!new DirectoryInfo(tempPath + mainFolder).Exists)
            {
                Directory.CreateDirectory(tempPath + mainFolder);
            }
            tempPath = tempPath + mainFolder;

            if (!tempPath.EndsWith("\\"))
                tempPath += "\\";


            return tempPath;
        }

        private void CreateFinalDirectory()
        {
            var stb = new StringBuilder();

            stb.Append(_path);

            // The folder name is the output folder name, a space, and then the dated name; for
            // example, DEFAULT gives "DEFAULT <configured name> yyyy-MM-dd HH.mm.ss" under the
            // base path.
            stb.Append(_outputFolderName);
            stb.Append(" ");
            stb.Append(GetFinalDirectoryName());

            Directory.Exists(stb.ToString());
            Directory.CreateDirectory(stb.ToString());

            if (!stb.ToString().EndsWith("\\"))
                stb.Append("\\");

            _finalDirectory = stb.ToString();
        }

        private void CreateFinalTempDirectory(string tempDir)
        {
            var stb = new StringBuilder();

            stb.Append(FinalDirectory);
            stb.Append(tempDir);

            Directory.Exists(stb.ToString());
            Directory.CreateDirectory(stb.ToString());

            if (!stb.ToString().EndsWith("\\"))
                stb.Append("\\");

            _finalTempDirectory = stb.ToString();
        }

        private string GetFinalDirectoryName()
        {
            var stb = new StringBuilder();
            var directoryName = (string)AppConfig.GetInstance().SawFile["OutputFileDirectoryName"];
            stb.Append(directoryName);
            stb.Append(" ");
            // Date and time come from two separate clock reads, and the time uses dots because
            // Windows folder names cannot contain colons.
            stb.Append(Strings.Format(DateAndTime.Today, "yyyy-MM-dd"));
            stb.Append(" ");
            stb.Append(Strings.Format(DateAndTime.TimeOfDay, "HH.mm.ss"));

            return stb.ToString();
        }


        #region ReplaceSpecial Chars

        /// <summary>
        /// Each listed character becomes a dash, except colons, which become dots; for example,
        /// a/b:c? becomes a-b.c-. A null name throws.
        /// </summary>
        public string ReplaceSpecialChars(string name)
        {
            name = name.Replace("\"", "-");
            name = name.Replace("/", "-");
            name = name.Replace(@"\", "-");
            name = name.Replace("*", "-");
            name = name.Replace("?", "-");
            name = name.Replace(":", ".");

            return name;
        }

        #endregion

        /// <summary>
        /// Instance initalization in this method.
        /// </summary>
        private class NestedInstance
        {
            internal static readonly OutputDirectory INSTANCE;

            static NestedInstance()
            {
                INSTANCE = new OutputDirectory();
            }
        }

    }
}
