/*
 * Deletes files with retries, and creates or empties temporary folders. Delete works on the path
 * in FileName and retries after a pause on each failure, until the attempt limit set in the
 * constructor is reached. The two static methods build a folder path from a base path and a name:
 * one creates the folder if it is missing, the other also empties it and suppresses every error.
 */
using System.IO;
using System.Linq;
using System.Threading;

namespace BELVOVIA.Reports.Helper
{
    /// <summary>
    ///
    /// </summary>
    public class FileHelper
    {
        /// <summary>
        ///
        /// </summary>
        protected int _attempts;

        /// <summary>
        ///
        /// </summary>
        protected int _attemptsMax;

        /// <summary>
        ///
        /// </summary>
        public string FileName { get => _fileName; set => _fileName = value; }

        /// <summary>
        ///
        /// </summary>
        protected int _delay = 500;

        /// <summary>
        ///
        /// </summary>
        protected string _fileName = string.Empty;

        /// <summary>
        /// Initializes a new instance of the <see cref="FileHelper"/> class.
        /// </summary>
        public FileHelper(int attemptsMax = 4, int delay = 500)
        {
            _attemptsMax = attemptsMax;
            _delay = delay;
        }

        /// <summary>
        ///
        /// </summary>
        public void Delete()
        {
            if (!string.IsNullOrEmpty(_fileName) && File.Exists(_fileName))
            {
                try
                {
                    File.Delete(_fileName);
                }
                catch (System.Exception ex)
                {
                    // _attempts counts failures across every Delete call on this instance. With
                    // the defaults (4, 500) the file is tried four times, with a 500 ms sleep
                    // after each failure, so about 2 s pass before the fourth exception is
                    // rethrown.
                    _attempts++;
                    Thread.Sleep(_delay);
                    if (_attempts < _attemptsMax)
                    {
                        this.Delete();
                    }
                    else
                    {
                        throw ex;
                    }
                }
            }
        }

        /// <summary>
        /// 
        /// </summary>
        /// <param name="tmpDirectory"></param>
        /// <param name="directoryName"></param>
        public static void CheckTmpDirectoryExists(string tmpDirectory, string directoryName)
        {
            // The parts are joined with a backslash, so "C:\tmp" and "pdf" give "C:\tmp\pdf".
            var direct = $"{tmpDirectory}\\{directoryName}";
            if (!Directory.Exists(direct))
            {
                Directory.CreateDirectory(direct);
            }
        }

        /// <summary>
        /// 
        /// </summary>
        /// <param name="tmpDirectory"></param>
        /// <param name="directoryName"></param>
        public static void PDFTmpFilesDelete(string tmpDirectory, string directoryName)
        {
            // No separator is added here, so tmpDirectory must end with one: "C:\tmp\" and "pdf"
            // give "C:\tmp\pdf".
            var direct = $"{tmpDirectory}{directoryName}";
            try
            {
                if (!Directory.Exists(direct))
                {
                    Directory.CreateDirectory(direct);
                }
                // Only top-level files are removed. A failure on one file is ignored so the rest
                // are still deleted, and the outer catch hides any folder error.
                new DirectoryInfo(direct).GetFiles().ToList().ForEach(file => { try { file.Delete(); } catch { } });
            }
            catch { }
        }
    }
}
