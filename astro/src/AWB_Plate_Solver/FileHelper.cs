/*
 * Checks and picks the file paths needed before plate solving. CheckFiles validates the astap.exe
 * path first and then the FITS path, by delegating to CheckASTAPexeFile and CheckFITSFile. It
 * stops at the first failure, so the user sees a single message box. The Get methods each open a
 * modal dialog and return the chosen path as a string. Every public method catches any exception,
 * reports it through AwbMsg.MsgFatal with its own method name, and returns false or an empty
 * string, so no exception leaves this class.
 */
using System;
using System.IO;
using DotNetExample;
using System.Windows.Forms;
using System.Reflection;
using EvroRio;

namespace AWB_Plate_Solver
{
    /// <summary>
    /// Has no fields, so one instance can serve any number of calls in any order.
    /// </summary>
    public class FileHelper
    {
        #region Public functions

       

        /// <summary>
        /// check files exist
        /// </summary>
        /// <param name="pASTAPexeLocation"></param>
        /// <param name="pFITSfileLocation"></param>
        /// <returns></returns>
        public bool CheckFiles(string pASTAPexeLocation, string pFITSfileLocation)
        {
            try
            {
                // An empty path in either argument stops here with one combined message, before
                // the disk is touched. A null argument instead throws on .Length and is reported
                // by the catch below.
                if (pASTAPexeLocation.Length == 0 || pFITSfileLocation.Length == 0)
                {
                    MessageBox.Show("The location of astap.exe and a FITS file must be specified.", "AWB Plate Solver");
                    return false;
                }
                // astap.exe is checked before the FITS file. If it fails, the FITS path is never
                // tested, so only one specific message appears.
                if (pASTAPexeLocation.Length > 0 && !CheckASTAPexeFile(pASTAPexeLocation))
                {
                    return false;
                }

                if (pFITSfileLocation.Length > 0 && !CheckFITSFile(pFITSfileLocation))
                {
                    return false;
                }

                return true;
            }
            catch (Exception er)
            {
                AwbMsg.MsgFatal(er.Message, MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }



        /// <summary>
        /// Only tests that the file exists. Neither the extension nor the content is checked, so
        /// any existing file passes.
        /// </summary>
        public bool CheckFITSFile(string pFITSfileLocation)
        {
            try
            {
                if (pFITSfileLocation.Length == 0)
                {
                    MessageBox.Show("A FITS file must be specified.", "AWB Plate Solver");
                    return false;
                }
                // File.Exists returns false rather than throwing for a malformed or inaccessible
                // path, so those cases also land in this message.
                if (!System.IO.File.Exists(pFITSfileLocation))
                {
                    MessageBox.Show("The file " + pFITSfileLocation + " does not exist.", "AWB Plate Solver");
                    return false;
                }
                return true;
            }
            catch (Exception er)
            {
                AwbMsg.MsgFatal(er.Message, MethodBase.GetCurrentMethod().Name);
                 return false;
            }
        }

        /// <summary>
        /// Check whether astap.exe exists
        /// </summary>
        /// <param name="pASTAPexeLocation"></param>
        /// <returns></returns>
        public bool CheckASTAPexeFile(string pASTAPexeLocation)
        {
            try
            {
                if (pASTAPexeLocation.Length == 0)
                {
                    MessageBox.Show("The astap.exe location must be specified via the setup menu option.", "AWB Plate Solver");
                    return false;
                }
                // Unlike the FITS message, this one points the user to the setup menu, where the
                // astap.exe location is chosen.
                if (!System.IO.File.Exists(pASTAPexeLocation))
                {
                    MessageBox.Show("The file " + pASTAPexeLocation + " does not exist. Use the setup menu option to specify the astap.exe file location.", "AWB Plate Solver");
                    return false;
                }
                return true;
            }
            catch (Exception er)
            {
                 AwbMsg.MsgFatal(er.Message, MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        /// <summary>
        /// Retrieves the full filename of the AWBAtikCapture .exe file using an OpenFileDialog.
        /// </summary>
        /// <returns>The selected file name, or an empty string on error.</returns>
        public string GetAWBAtikCaptureExeLocation()
        {
            try
            {
                using (OpenFileDialog openFileDialog = new OpenFileDialog())
                {
                    openFileDialog.Title = "Locate AWBAtikCapture.exe";
                    openFileDialog.Filter = "exe files (*.exe)|*.exe";
                    openFileDialog.CheckFileExists = true;
                    openFileDialog.CheckPathExists = true;
                    // The dialog result is not checked. On Cancel, FileName keeps its initial
                    // empty string, which matches the error return, so callers see "" in both
                    // cases.
                    openFileDialog.ShowDialog();
                    return openFileDialog.FileName;
                }
            }
            catch (Exception er)
            {
                AwbMsg.MsgFatal(er.Message, MethodBase.GetCurrentMethod().Name);
                return "";
            }
        }

        /// <summary>
        /// Retrieves the full filename of the ASTAP .exe file using an OpenFileDialog.
        /// </summary>
        /// <returns>The selected file name, or an empty string on error.</returns>
        public string GetASTAPexeLocation()
        {
            try
            {
                using (OpenFileDialog openFileDialog = new OpenFileDialog())
                {
                    openFileDialog.Title = "Locate astap.exe";
                    openFileDialog.Filter = "exe files (*.exe)|*.exe";
                    openFileDialog.CheckFileExists = true;
                    openFileDialog.CheckPathExists = true;
                    // As in GetAWBAtikCaptureExeLocation, cancelling yields an empty string, the
                    // same value as the error path.
                    openFileDialog.ShowDialog();
                    return openFileDialog.FileName;
                }
            }
            catch (Exception er)
            {
                AwbMsg.MsgFatal(er.Message, MethodBase.GetCurrentMethod().Name);
                return "";
            }
        }
        /// <summary>
        /// Gets the full path of a FITS file, typically used for image processing in astronomy software.
        /// </summary>
        public string GetFITSfileName()
        {
            try
            {
                using (OpenFileDialog openFileDialog = new OpenFileDialog())
                {
                    openFileDialog.Title = "Locate FITS file";
                    // Lists files ending in .fits or .fit. The text before the bar is the label
                    // shown in the dialog's type list.
                    openFileDialog.Filter = "fits (*.fits,*.fit);|*.fits;*.fit";
                    openFileDialog.CheckFileExists = true;
                    openFileDialog.CheckPathExists = true;


                    openFileDialog.ShowDialog();
                    return   openFileDialog.FileName;
                }
            }
            catch (Exception er)
            {
                AwbMsg.MsgFatal(er.Message, MethodBase.GetCurrentMethod().Name);
                return "";
            }
        }

        /// <summary>
        /// Gets the full path of a folder selected by the user.
        /// </summary>
        public string GetFolderPath()
        {
            try
            {
                using (FolderBrowserDialog folderPath = new FolderBrowserDialog())
                {
                    folderPath.ShowDialog();
                    // SelectedPath starts as an empty string, so a cancelled dialog also returns
                    // "".
                    return folderPath.SelectedPath;
                }
            }
            catch (Exception er)
            {
                AwbMsg.MsgFatal(er.Message, MethodBase.GetCurrentMethod().Name);
                return "";
            }
        }
        #endregion 
        #region Private functions
        void Template()
        {
        }
        #endregion
        #region Delegates

        #endregion
   
    }
}
