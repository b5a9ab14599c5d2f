using System.IO;

namespace astroSharedLibrary
{
    /// <summary>
    /// One image file of the all sky camera review list. The review grid makes its columns from
    /// these properties in this order (include, path, file name, creation, width, height, size,
    /// comments) and reads them by index.
    /// </summary>
    public class ImageFile
    {
        public ImageFile(bool pIncludeFile, string pFilePathAndName, int pHeight, int pWidth, string pCreation, long pFileSize, string pComment)
        {
            IncludeFile = pIncludeFile;
            FilePathAndName = pFilePathAndName;
            Creation = pCreation;
            Width = pWidth;
            Height = pHeight;
            Size = pFileSize;
            Comments = pComment;
        }

        public bool IncludeFile { get; set; }
        public string FilePathAndName { get; set; }
        public string FileName => Path.GetFileName(FilePathAndName);
        public string Creation { get; set; }
        public int Width { get; set; }
        public int Height { get; set; }
        public long Size { get; set; }
        public string Comments { get; set; }
    }
}
