/*
 * Declares the contract for a job importer. Its settings are the import type, a material-list
 * memory stream and a file name, and each is written and read through a pair of overloaded
 * methods. Import takes a design-drawing reader and a file name and returns a bool, and
 * getInvalidProductList hands back a StringBuilder the implementation fills.
 */
using System.Text;
using System.IO;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
    public interface IMPORT_TYPE_Interface
    {
        /// <summary>
        /// Import_TYPE屬性
        /// </summary>        
        /// <param name="import_TYPE"></param>
        void IMPORTType(IMPORT_TYPE import_TYPE);

        /// <summary>
        /// Import_TYPE屬性
        /// </summary>        
        IMPORT_TYPE IMPORTType();

        /// <summary>
        /// MaterialListMemStream屬性
        /// </summary>        
        /// <param name="memoryStream"></param>
        void MaterialListMemStream(MemoryStream memoryStream);        
        
        /// <summary>
        /// MaterialListMemStream屬性
        /// </summary>
        /// <returns></returns>
        MemoryStream MaterialListMemStream();
        
        void Filename(string filename);
        
        string Filename();

        /// <summary>
        /// Takes the already opened design-drawing reader plus the file name, and returns a bool
        /// result.
        /// </summary>
        bool Import(StreamReader designDrawingReader, string filename);
        
        StringBuilder getInvalidProductList();
    }    
}
