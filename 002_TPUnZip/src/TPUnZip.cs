/*
 * Reads a password and an input path from the command line and, for paths ending in "zip" or
 * "rar", first tries to gunzip the file into a sibling copy named with "New" before the extension.
 * It then extracts the resulting archive into the input file's directory. Main sets strExtension,
 * UnGZip sets strZipOrGZip and blnFileNotFound, and Main reads them afterwards. That order
 * matters: UnGZip must run first so that strZipOrGZip names whichever file survived.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Security.Cryptography;
using System.Windows.Forms;

using ICSharpCode.SharpZipLib.Zip;
using ICSharpCode.SharpZipLib.GZip;

namespace TPUnZip
{
    class TPUnZip
    {
        /// <summary>
        /// Last three characters of the input path, such as "zip"; UnGZip uses it to build the
        /// surviving archive's suffix.
        /// </summary>
        string strExtension;
        /// <summary>
        /// Suffix appended to the base path to name the archive to extract: "." plus the extension
        /// if gunzip failed, or "New." plus the extension if it succeeded.
        /// </summary>
        string strZipOrGZip = null;
        /// <summary>
        /// Set by UnGZip when the input cannot be opened, so Main skips extraction.
        /// </summary>
        bool blnFileNotFound = false;

        static void Main(string[] args)
        {
            
            string strVerificationKey;
            string strOutFile;
            string strInFile = "";
            string strPassword="";

            TPUnZip x = new TPUnZip();

            try
            {

                strVerificationKey = "TaxPr0 UnZip d11";
                
                string[] cmdLine = System.Environment.GetCommandLineArgs();
                
                // Index 0 of GetCommandLineArgs is the program itself, so more than two entries
                // means at least a password and a path were given.
                if ((cmdLine.Length > 2))
                {
                    strPassword = cmdLine[1];
                    strInFile = cmdLine[2];
                    // A path shorter than three characters throws here, and the empty finally
                    // block does not catch it.
                    x.strExtension = strInFile.Substring(strInFile.Length - 3, 3);

                    if (x.strExtension.Equals("rar") || x.strExtension.Equals("zip"))
                    {
                        if (strInFile != "")
                        {
                            // Drops the dot and extension, so "C:\data\in.zip" gives "C:\data\in",
                            // and UnGZip writes "C:\data\inNew.zip".
                            strOutFile = strInFile.Substring(0, strInFile.Length - 4);
                            x.UnGZip(strInFile, strOutFile + "New." + x.strExtension, 1000, strPassword);
                            if (x.blnFileNotFound == false)
                            {
                                x.UnZipWithPassword(strVerificationKey, (strOutFile + x.strZipOrGZip), strOutFile, strPassword);
                            }
                        }
                    }
                    else
                    {
                        MessageBox.Show("File Not Found");
                    }
                }
            }
            finally
            {
            }
        }

        private void UnZipWithPassword(string strVerficationKey, string strSourceFile, string strOutFile, string strPassword)
        {

            
            UnZipFiles(strSourceFile, strOutFile, strPassword, true);

        }
        /// <summary>
        /// Streams SrcFile through a GZip decoder into DstFile in BufferSize chunks. It keeps
        /// exactly one of the two files: the decompressed copy on success, or the original if
        /// decoding throws.
        /// </summary>
        public void UnGZip(string SrcFile, string DstFile, int BufferSize, string strPassword)
        {
            try
            {
                FileStream a = new FileStream(SrcFile, FileMode.Open, FileAccess.Read);

                GZipInputStream z = new GZipInputStream(a);
                FileStream b = new FileStream(DstFile, FileMode.Create);
                bool notGZip = false;
                int j = 0;
                byte[] block = new byte[BufferSize];
                while (true)
                {
                    try
                    {
                        j  = z.Read(block, 0, block.Length);
                        b.Write(block, 0, j);
                    }
                    catch (Exception)
                    {
                        // Non-gzip input makes the decoder throw, so the original file is the one
                        // to extract.
                        strZipOrGZip = "." + strExtension;
                        notGZip = true;
                        break;
                    }
                    // A zero read is end of stream, meaning the whole file decoded and the new
                    // copy is the archive to use.
                    if (j <= 0)
                    {
                        strZipOrGZip = "New." + strExtension;
                        break;
                    }
                }

                z.Close();
                b.Close();
                a.Close();

                // Removes the partial output after a failure, or the compressed source after a
                // success, so one file remains.
                if (notGZip == true)
                {
                    File.Delete(DstFile);
                }
                else
                {
                    File.Delete(SrcFile);
                }
            }
            catch (FileNotFoundException)
            {
                MessageBox.Show("File not Found");
                blnFileNotFound = true;
            }
        }
        /// <summary>
        /// Extracts every named entry of the archive into the directory part of outputFolder,
        /// optionally deleting the archive afterwards.
        /// </summary>
        public static void UnZipFiles(string zipPathAndFile, string outputFolder, string password, bool deleteZipFile)
        {
            
            
            int m;
            int j = 0;
            int i = 0;
            string tempoutputfolder = outputFolder;
            
            // Strips one leading segment per separator and counts them in i. For "C:\data\in" this
            // leaves "in" with i=2.
            for(m=0;m<=outputFolder.Length;m++)
            {
                j = tempoutputfolder.IndexOfAny(new char[] { '\\', '/' }); 
                if (j != -1)
                {
                    tempoutputfolder = tempoutputfolder.Remove(0, j + 1);
                    i++;
                }
                else
                    break;   
            }      

            // Keeps everything before the last separator, for example "C:\data\in".Substring(0,
            // 10-2-1) = "C:\data". With no separator it uses ".".
            outputFolder = (i == 0) ? "." : outputFolder.Substring(0, outputFolder.Length - tempoutputfolder.Length-1);

            ZipInputStream s = new ZipInputStream(File.OpenRead(zipPathAndFile));
            if (password != null && password != string.Empty)
                s.Password = password;
            ZipEntry theEntry;

            string tmpEntry = String.Empty;
            while ((theEntry = s.GetNextEntry()) != null)
            {
                
                string directoryName = outputFolder;
                string fileName = Path.GetFileName(theEntry.Name);

                // create directory
                if (directoryName != "")
                {
                    Directory.CreateDirectory(directoryName);
                }
                    
                if (fileName != String.Empty)
                {
                    // Skips any entry whose name contains ".ini" anywhere.
                    if (theEntry.Name.IndexOf(".ini") < 0)
                    {
                        string fullPath = directoryName + "\\" + theEntry.Name;
                        fullPath = fullPath.Replace("\\ ", "\\");
                        // Skips entries with rooted names or whose resolved path falls outside the
                        // output directory.
                        if (Path.IsPathRooted(theEntry.Name) || !Path.GetFullPath(fullPath).StartsWith(Path.GetFullPath(directoryName + "\\"), StringComparison.OrdinalIgnoreCase))
                            continue;
                        string fullDirPath = Path.GetDirectoryName(fullPath);
                        if (!Directory.Exists(fullDirPath)) Directory.CreateDirectory(fullDirPath);
                        FileStream streamWriter = File.Create(fullPath);
                        int size = 2048;
                        byte[] data = new byte[2048];
                        while (true)
                        {
                            // Reads only the current entry's data, returning 0 at the end of that
                            // entry.
                            size = s.Read(data, 0, data.Length);
                            if (size > 0)
                            {
                                streamWriter.Write(data, 0, size);
                            }
                            else
                            {
                                break;
                            }
                        }
                        streamWriter.Close();

                    }

                }
                
                
            }
            s.Close();

            if (deleteZipFile)
                File.Delete(zipPathAndFile);
        }
    }
}
