using System;
using System.Collections.Generic;
using Dramelio.Data;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Data.Attributes;
using Dramelio.Data.Extensions;
using Dramelio.Data.Tools;
using Dramelio.Exceptions;
using System.IO;
using System.Drawing;
using System.Drawing.Imaging;
using Dramelio.Common.Caching;
using System.Data.SqlClient;

namespace Dramelio.Common
{
    /// <summary>
    /// Rows are keyed by the pair ObjectID and ObjectType, so each object of a given type has at
    /// most one image.
    /// </summary>
    [Serializable,XmlRoot("Images"),DBTable("Images",new String[]{"ObjectID","ObjectType"},"","FillPricekey")]
    public class DBImage:TORVARABase ,IEqualityComparer<DBImage>
    {
        /// <summary>
        /// The image data
        /// </summary>
        /// 
        private byte[] _Image;
        [DBField("Image", SqlDbType.Image,true)]
        public virtual byte[] Image
        {
            get { return _Image; }
            set { _Image = value; }
        }
        /// <summary>
        /// The Id of the object the image belongs to
        /// </summary>
        /// 
        private int _ObjectID;
        [DBField("ObjectID", SqlDbType.Int)]
        public virtual int ObjectID
        {
            get { return _ObjectID; }
            set { _ObjectID = value; }
        }
        /// <summary>
        /// The type of the object the image belongs to
        /// </summary>
        /// 
        private DbImageType _ObjectType;
        [DBField("ObjectType", SqlDbType.Int)]
        public virtual DbImageType ObjectType
        {
            get { return _ObjectType; }
            set { _ObjectType = value; }
        }
        private bool isNew = true;

        #region IEqualityComparer<DBImage> Members

        // Two images count as equal when their object type and object ID match; the image bytes
        // are not compared.
        bool IEqualityComparer<DBImage>.Equals(DBImage x, DBImage y)
        {
            return Equals1(x, y);
        }

        int IEqualityComparer<DBImage>.GetHashCode(DBImage obj)
        {
            return GetHashCode1(obj);
        }

        #endregion
        /// <summary>
        /// Loads a image type for the given.
        /// </summary>
        /// <param name="ObjID"></param>
        /// <param name="objType"></param>
        public virtual void Load(int ObjID, DbImageType objType)
        {
            SqlParameter p1 = new SqlParameter("ObjectID", ObjID);
            SqlParameter p2 = new SqlParameter("ObjectType", (int)objType);
            // The base query has no filter, so the check below always appends " where ".
            string cmdText = "select ObjectID,ObjectType,Image from Images "; 

            if (cmdText.ToLower().IndexOf("where") != -1)
            {
                cmdText = cmdText + " and ";
            }
            else
            {
                cmdText = cmdText + " where ";
            }
            cmdText = cmdText + " ObjectID = @objectId  and ObjectTYpe=@objecttype ";
            // Reset first so callers can read ObjectID 0 as "no row found", since Fill only runs
            // when a row exists.
            this.ObjectID = 0;
            using (IDataReader rdr=DbTools.ExecuteReader(cmdText, new SqlParameter[] { p1, p2 }, Dramelio.Data.DataCon.ConnectionString))
            {
                // If several rows match, the last one read wins.
                while (rdr.Read())
                    Fill(rdr);
            }
        }
        /// <summary>
        /// Saves the current image
        /// </summary>
        public virtual void Save()
        {
            DataCon con = new DataCon(Services.ConnectionString);
            try
            {
                // Opens its own transaction and rolls it back on any failure before rethrowing;
                // EndDbTxn runs in every case.
                BeginDbTxn(ref con);
                Save(con);
                CommitDbTxn();
            }
            catch(Exception ex)
            {
                RollBackDbTxn(ex);
                throw;
            }
            finally
            {
                EndDbTxn();
            }
        }
        /// <summary>
        /// Saves the current image with the given transaction handle
        /// </summary>
        /// <param name="dcn"></param>
        public virtual void Save(DataCon dcn)
        {
            // After saving, the matching image cache is reset so later cached reads do not return
            // stale pictures.
            base.Save(dcn);
            if (ObjectType == DbImageType.LineItems) CacheStorage.ResetItem(CacheItemStatusType.LineItemsImages);
            if (ObjectType == DbImageType.Categories) CacheStorage.ResetItem(CacheItemStatusType.CategoriesImages);
        }
        /// <summary>
        /// Fills the image from the given data reader
        /// </summary>
        /// <param name="reader"></param>
        internal void Fill(IDataReader reader)
        {
            // Column order must match the queries: 0 ObjectID, 1 ObjectType, 2 Image.
            ObjectID = reader.GetInt32(0);
            ObjectType = (DbImageType)reader.GetValue(1).ToInt();
            // A null image column leaves Image untouched rather than clearing it.
            if (!reader.IsDBNull(2))
                Image = (byte[])reader.GetValue(2);
            // The object is marked as loaded and unchanged so a later Save treats it as an
            // existing row.
            isNew = false;
            dirty = false;
            MarkClean();
        }
        /// <summary>
        /// Converts the database image to System.Drawing.Image
        /// </summary>
        /// <returns></returns>
        public Image ToImage()
        {
            if (Image == null) return null;
            // The stream is disposed right after the image is decoded.
            MemoryStream outTemp = new MemoryStream(Image, 0, Image.Length, true, true);
            Image img = null;
            using (outTemp)
            using (Image src = System.Drawing.Image.FromStream(outTemp))
            {
                img = new Bitmap(src);
            }
            return img;
        }
        /// <summary>
        /// Checks whether images x and y are the same
        /// </summary>
        /// <param name="x"></param>
        /// <param name="y"></param>
        /// <returns></returns>
        public virtual bool Equals1(DBImage x, DBImage y)
        {
            return (x.ObjectType == y.ObjectType && x.ObjectID == y.ObjectID);
        }
        /// <summary>
        /// Gets the hascode for the whole object
        /// </summary>
        /// <param name="obj"></param>
        /// <returns></returns>
        public int GetHashCode1(DBImage obj)
        {
            // Hashes the ToString text, not ObjectID and ObjectType, so equal images only share a
            // hash when their ToString outputs match apart from letter case.
            return obj.ToString().ToLower().GetHashCode();
        }

    }
    /// <summary>
    /// Keyed by ObjectID alone, so it holds images of one type, the one last passed to Load.
    /// </summary>
    public class DbImageCollection : Dictionary<int, DBImage>
    {
        DbImageType _Type;
        public  DbImageCollection()
            :base()
        {
        }
        public void Load( DbImageType Type)
        {
            _Type = Type;
            // The type is an enum cast to int, so only a number is concatenated into the SQL text.
            string cmdText = "select ObjectID,objecttype, Image from Images where ObjectType=" + (int)Type;
            this.Clear();
            using (IDataReader rdr=DbTools.ExecuteReader(cmdText,Services.ConnectionString))
            {
                while (rdr.Read())
                {
                    DBImage img = new DBImage();
                    img.Fill(rdr);
                    // Add throws if two rows share an ObjectID.
                    this.Add(img.ObjectID, img);
                }
            }
        }

        /// <summary>
        /// Returns an image from the list
        /// </summary>
        /// <param name="objID"></param>
        /// <param name="objType"></param>
        /// <returns></returns>
        public static DBImage GetImage(int objID, DbImageType objType)
        {
                DBImage img = new DBImage();
                img.Load(objID, objType);
                // Returns null when no row matched, because Load leaves ObjectID at 0.
                return img.ObjectID == 0 ? null : img;
        }
        public virtual bool Contains(int objID, DbImageType objType)
        {
            DBImage img = new DBImage();
            img.ObjectID = objID;
            img.ObjectType = objType;
            // Only the ID is looked up; objType is ignored, as the collection holds a single type.
            return this.ContainsKey(objID);
        }
        /// <summary>
        /// Finds an item by document type and document id
        /// </summary>
        /// <param name="objID"></param>
        /// <param name="objType"></param>
        /// <returns></returns>
        public DBImage Find(int objID, DbImageType objType)
        {
            return this.ContainsKey(objID)? this[objID]:null;
        }
        /// <summary>
        /// Saves the whole collection to the database using the given transaction
        /// </summary>
        /// <param name="dcn"></param>
        public void Save(DataCon dcn)
        {
            try
            {
                foreach (DBImage img in this.Values)
                {
                    img.Save(dcn);
                }
            }
            catch (Exception)
            {
                throw;
            }
            finally
            {
            }
        }

        /// <summary>
        /// Resizes an image to a smaller file and saves it to the disk
        /// </summary>
        /// <param name="inFilePath"></param>
        /// <param name="outputFileName"></param>
        /// <param name="compression"></param>
        /// <param name="quality"></param>
        public static void SaveAsJpg(string inFilePath, string outputFileName, long compression, long quality)
        {

            // Both sides are capped independently at 32 pixels, so a 100x50 picture becomes 32x32
            // and a 20x50 picture becomes 20x32; smaller images keep their size.
            Image img = Image.FromFile(inFilePath);
            // reduce the size to 32 x 32 for border image.
            Bitmap orginBmp = new Bitmap(img);
            int newWidth = orginBmp.Width;
            int newHeight = orginBmp.Height;
            if (newHeight > 32)
                newHeight = 32;
            if (newWidth > 32)
                newWidth = 32;

            Bitmap bmp = new Bitmap(newWidth, newHeight);
            Graphics g = Graphics.FromImage(bmp);

            // Filling with white first gives transparent areas a white background in the JPEG.
            g.Clear(Color.White);
            g.DrawImage(orginBmp, 0, 0, newWidth, newHeight);
            // end the resizing part.
            EncoderParameters encoderParameters = new EncoderParameters(2);
            encoderParameters.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Compression, compression);
            encoderParameters.Param[1] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, quality);
            ImageCodecInfo myImageCodecInfo = GetEncoderInfo("image/jpeg");

            bmp.Save(outputFileName, myImageCodecInfo, encoderParameters);
            g.Dispose();
            img.Dispose();
            orginBmp.Dispose();
            bmp.Dispose();
        }

        /// <summary>
        /// Gets information about the given encoder for saving images.
        /// </summary>
        /// <param name="mimeType"></param>
        /// <returns></returns>
        private static ImageCodecInfo GetEncoderInfo(string mimeType)
        {
            // Returns null when no installed encoder has the given MIME type.
            int j;
            ImageCodecInfo[] encoders;
            encoders = ImageCodecInfo.GetImageEncoders();
            for (j = 0; j < encoders.Length; ++j)
            {
                if (encoders[j].MimeType == mimeType)
                    return encoders[j];
            }
            return null;
        }
        public static void CompressImage(string filename, string nFileName)
        {
            //read a image file in a bitmap object
            Bitmap image = null;
            ImageCodecInfo myImageCodecInfo = null;
            System.Drawing.Imaging.Encoder myEncoder = null;
            EncoderParameter myEncoderParameter = null;
            EncoderParameters myEncoderParameters = null;
            image = new Bitmap(filename);
            myImageCodecInfo = GetEncoderInfo("image/png");
            myEncoder = System.Drawing.Imaging.Encoder.Compression;
            myEncoderParameters = new EncoderParameters(1);

            //now set myEncoderParameter value and fill myEncoderParameters object to save image.
            myEncoderParameter = new EncoderParameter(myEncoder, (byte)2);
            myEncoderParameters.Param[0] = myEncoderParameter;
            try
            {
                image.Save(nFileName, myImageCodecInfo, myEncoderParameters);
            }
            finally
            {
                image.Dispose();
            }
        }

        /// <summary>
        /// Converts an image file to a System.Byte array
        /// </summary>
        /// <param name="fileName"></param>
        /// <returns></returns>
        public static byte[] ConvertImageToBinary(string fileName)
        {

            FileStream fs = null;
            try
            {
                string dirPath = fileName;
                if (!System.IO.File.Exists(fileName))
                    return null;
                
                FileInfo inf=new FileInfo(dirPath);
                // A file of at most 400,999 bytes passes, since 400,999/1000 is 400; 401,000 bytes
                // throws.
                int len=AConv.ToInt(inf.Length);
                if(len/1000 >400)
                    throw new TORVARAExecption("Image File Size cannot exceed 400Kb");
                fs = new FileStream(dirPath, FileMode.Open, FileAccess.Read, FileShare.Read);
                // The buffer is one byte longer than the file, so the last byte stays zero.
                byte[] rawData = new byte[len+1];
                fs.Read(rawData, 0, len);
                return rawData;
            }
            catch (Exception err)
            {
                throw;
            }
            finally
            {
                if (fs != null)
                    fs.Close();
            }
        }
        /// <summary>
        /// Clears the image for the given type
        /// </summary>
        /// <param name="objID"></param>
        /// <param name="objType"></param>
        /// <param name="Dbhandler"></param>
        public static void ClearItem(int objID, DbImageType objType, DataCon Dbhandler)
        {
            // Runs on the caller's connection and transaction and does not reset the image cache.
            Dbhandler.CommandText = " Delete from Images where ObjectID= " + objID + " and ObjectType=" + (int)objType;
            Dbhandler.ExecuteNonQuery();
        }
        public static void ClearItem(int objID, DbImageType objType)
        {
            DbTools.ExecuteNonQuery(" Delete from Images where ObjectID= " + objID + " and ObjectType=" + (int)objType,Services.ConnectionString);
            // Deletes on its own connection, then force-resets the matching cache.
            if (objType == DbImageType.LineItems) CacheStorage.ResetItem(CacheItemStatusType.LineItemsImages, true);
            if (objType == DbImageType.Categories) CacheStorage.ResetItem(CacheItemStatusType.CategoriesImages, true);
        }
        /// <summary>
        /// Gets an image type from the collection based on the id
        /// </summary>
        /// <param name="objID"></param>
        /// <param name="objType"></param>
        /// <returns></returns>
        public DBImage GetFromCurrent(int objID, DbImageType objType)
        {
            return this.ContainsKey(objID) ? this[objID] : null;
        }
        public static DBImage GetCachedImage(int objid, DbImageType objType)
        {
            // Category images have their own cache; the others are item images.
            return GetCachedImage(objid, objType, objType == DbImageType.Categories ? CacheItemStatusType.CategoriesImages : CacheItemStatusType.LineItemsImages);
        }

        /// <summary>
        /// Returns a DbImage from the cache
        /// </summary>
        /// <param name="objid"></param>
        /// <param name="objType"></param>
        /// <param name="cacheType"></param>
        /// <returns></returns>
        public static DBImage GetCachedImage(int objid, DbImageType objType, CacheItemStatusType cacheType)
        {
            // Reads the collection already cached under cacheType; objType is not used for the
            // lookup.
            DbImageCollection coll = CacheStorage.GetItem< DbImageCollection>(cacheType);
            DBImage img = coll.GetFromCurrent(objid, objType);
            return img != null ? img : null;
        }


    }
}
