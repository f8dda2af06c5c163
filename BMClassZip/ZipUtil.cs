/*
 * Packs a folder tree into a zip archive and unpacks an archive into a folder, using SharpZipLib.
 * ZipFiles asks GenerateFileList for a depth-first list of paths, trims the parent-folder prefix
 * so entry names begin with the input folder's own name, and writes each file at compression level
 * 9. Empty leaf folders become data-less entries ending in '/'. Unzipfile walks entries in archive
 * order, checks each target directory and file against the destination root with IsInsideFolder,
 * creates folders, and streams file data in 20480-byte chunks. It then copies creation time into
 * last-write time through ModifyFileAttribute, and rethrows any failure as ApplicationException
 * carrying only the message.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using ICSharpCode.SharpZipLib.Zip;
using ICSharpCode.SharpZipLib.Core;
using ICSharpCode.SharpZipLib;

namespace BMClassZip
{
    public static class ZipUtil
    {
        /// <summary>
        /// iTest value that makes GenerateFileList keep only the listed extensions; any other value
        /// keeps every file.
        /// </summary>
        public const int SyraVanObjects = 1;

        public static void ZipFiles(string inputFolderPath, string outputPathAndFile, int iTest)
        {
            ArrayList ar = GenerateFileList(inputFolderPath, iTest); //generate file list
            // Example: input C:\data\proj has parent C:\data (length 7), plus one gives 8, so
            // C:\data\proj\a.txt becomes the entry name proj\a.txt.
            int TrimLength = (Directory.GetParent(inputFolderPath)).ToString().TrimEnd(Path.DirectorySeparatorChar).Length;
            // find number of chars to remove     // from orginal file path
            TrimLength += 1; //remove '\'
            FileStream ostream;
            byte[] obuffer;
            ZipOutputStream oZipStream = new ZipOutputStream(File.Create(outputPathAndFile)); // create zip stream
            oZipStream.SetLevel(9); // maximum compression
            ZipEntry oZipEntry;
            foreach (string Fil in ar) // for each file, generate a zipentry
            {
                oZipEntry = new ZipEntry(Fil.Remove(0, TrimLength));
                oZipStream.PutNextEntry(oZipEntry);

                // Directory markers still get an entry from PutNextEntry above, just with no data
                // written.
                if (!Fil.EndsWith(@"/")) // if a file ends with '/' its a directory
                {
                    ostream = File.OpenRead(Fil);
                    // The whole file is loaded into one buffer sized to its length and passed on
                    // in a single Write.
                    obuffer = new byte[ostream.Length];
                    ostream.Read(obuffer, 0, obuffer.Length);
                    oZipStream.Write(obuffer, 0, obuffer.Length);
                    ostream.Close();
                }
            }
            // Finish writes the archive's central directory; the zip is incomplete until it has
            // run.
            oZipStream.Finish();
            oZipStream.Close();

        }

        public static string Unzipfile(string ZipPath, string UnzipPath)
        {

            ZipInputStream s;
            ZipEntry theEntry;
            FileStream streamWriter;
            string directoryName, fileName;
            try
            {
                // FileShare.ReadWrite allows opening an archive that another handle still holds
                // open for writing.
                s = new ZipInputStream(File.Open(ZipPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite));
                streamWriter = null;
                fileName = string.Empty;
                while ((theEntry = s.GetNextEntry()) != null)
                {
                    directoryName = string.Empty;
                    try
                    {
                        directoryName = Path.GetDirectoryName(theEntry.Name);//设置目录名
                        // The trailing separator makes a root-level entry (empty directoryName)
                        // resolve to the root itself and pass, while an entry such as ..\x.txt
                        // resolves above the root and throws.
                        if (!IsInsideFolder(UnzipPath.TrimEnd(Path.DirectorySeparatorChar) + ("\\" + directoryName + "\\").Replace(@"\\", @"\"), UnzipPath))
                        {
                            throw new ApplicationException("Zip entry is outside the target folder: " + theEntry.Name);
                        }
                        //create directory 
                        if (!Directory.Exists(UnzipPath.TrimEnd(Path.DirectorySeparatorChar) + ("\\" + directoryName).Replace(@"\\", @"\")))
                        {
                            Directory.CreateDirectory(UnzipPath.TrimEnd(Path.DirectorySeparatorChar) + ("\\" + directoryName).Replace(@"\\", @"\"));
                        }
                    }
                    catch (System.Exception ex)
                    {
                        // Only the message survives; the original exception type and stack are not
                        // kept.
                        throw new ApplicationException(ex.Message);
                    }

                    fileName = Path.GetFileName(theEntry.Name);  //获取文件名
                    try
                    {
                        // Entries whose name ends in a separator have an empty file name, so they
                        // only create their folder.
                        if (fileName != String.Empty)
                        {
                            if (!IsInsideFolder(UnzipPath.TrimEnd(Path.DirectorySeparatorChar) + ("\\" + directoryName + "\\" + fileName).Replace(@"\\", @"\"), UnzipPath))
                            {
                                throw new ApplicationException("Zip entry is outside the target folder: " + theEntry.Name);
                            }
                            FileInfo ThisFile = new FileInfo(UnzipPath.TrimEnd(Path.DirectorySeparatorChar) + ("\\" + directoryName + "\\" + fileName).Replace(@"\\", @"\"));
                            // Clearing read-only lets File.Create overwrite a file left by an
                            // earlier extraction.
                            if (ThisFile.Exists && ThisFile.IsReadOnly)
                            {
                                ThisFile.IsReadOnly = false;
                            }
                            //生成解压目录下的文件名
                            streamWriter = File.Create(UnzipPath.TrimEnd(Path.DirectorySeparatorChar) + ("\\" + directoryName + "\\" + fileName).Replace(@"\\", @"\"));

                            int size = 20480;
                            byte[] data = new byte[size];
                            while (true)
                            {
                                // Read returns 0 at the end of the current entry's data, not the
                                // end of the archive, so the loop stops per entry.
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
                            //修改文件的最后写入时间
                            ModifyFileAttribute(UnzipPath.TrimEnd(Path.DirectorySeparatorChar) + ("\\" + directoryName + "\\" + fileName).Replace(@"\\", @"\"));
                        }
                    }

                    catch (System.Exception ex)
                    {
                        throw new ApplicationException(ex.Message);
                    }
                }
                if (streamWriter != null)
                {
                    streamWriter.Close();
                }

                s.Close();
                // Returns the file name of the last entry read, which is empty when that entry is
                // a folder or the archive has no entries.
                return (fileName);
            }
            catch (Exception ex)
            {
                throw new ApplicationException(ex.Message);
            }
        }


        /// <summary>
        /// Collects files depth-first; iTest equal to SyraVanObjects keeps only .exe, .bat, .dll,
        /// .xml and .config files (case-insensitive), any other value keeps every file.
        /// </summary>
        static ArrayList GenerateFileList(string Dir, int iTest)
        {
            ArrayList fils = new ArrayList();
            // Stays true when every file here is filtered out, so such a folder can still get a
            // marker if it has no subfolders.
            bool Empty = true;
            foreach (string file in Directory.GetFiles(Dir)) // add each file in directory
            {
                switch (iTest)
                {
                    case SyraVanObjects:
                        {
                            //only compress *.exe *.bat *.dll *.xml *.config
                            string s;
                            s = file.ToUpper();

                            if (s.EndsWith(".EXE") || s.EndsWith(".BAT") || s.EndsWith(".DLL")
                                || s.EndsWith(".XML") || s.EndsWith(".CONFIG"))
                            {

                                fils.Add(file);
                                Empty = false;
                            }
                            break;
                        }
                    default:
                        {
                            fils.Add(file);
                            Empty = false;
                            break;
                        }
                }
            }
            if (Empty)
            {
                if (Directory.GetDirectories(Dir).Length == 0)  // if directory is completely empty
                // add directory name tozip to preserve directory structure
                {
                    // The '/' suffix is how ZipFiles recognises a folder marker and skips reading
                    // data for it.
                    fils.Add(Dir + @"/");
                }
            }
            foreach (string dirs in Directory.GetDirectories(Dir)) // recursive
            {
                // Each subfolder's results are appended after this folder's own files, giving
                // depth-first order.
                foreach (object obj in GenerateFileList(dirs, iTest)) fils.Add(obj);
            }
            return fils;
        }


        private static bool IsInsideFolder(string path, string folder)
        {
            // Appending a separator stops a sibling such as C:\out2\f from matching root C:\out,
            // since C:\out\ is not a prefix of it.
            string root = Path.GetFullPath(folder.TrimEnd(Path.DirectorySeparatorChar) + "\\");
            string full = Path.GetFullPath(path);
            return full.StartsWith(root, StringComparison.OrdinalIgnoreCase);
        }

        public static void ModifyFileAttribute(string path)
        {
            FileInfo ff = new FileInfo(path);
            // Sets the last-write time to the creation time, so it does not record when the
            // extraction wrote the data.
            ff.LastWriteTime = ff.CreationTime;
        }




    }
}
