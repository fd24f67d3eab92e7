/*
 * Holds a stored template's text and renders it by replacing field and section tags with values
 * taken from the objects in InnerObjects. ToString copies Content into _output, optionally trims
 * it at the start and end template markers, and strips those markers. It then runs ProcessFields
 * and ProcessSections, which rewrite _output in place through ref calls. BodySections and
 * BodyFields parse Content on first read and keep the result; changing Content later does not
 * clear them. Saving resets the Templates cache item, and the static helpers split a single field
 * tag into its name and attribute values.
 */
using System;
using System.Collections.Generic;
using Dramelio.Data.Attributes;
using System.Xml.Serialization;
using System.Data.SqlClient;
using System.Data;
using Dramelio.Security;

namespace Dramelio.Templates
{
    [System.Serializable()]
    [XmlRoot("BaseTemplate")]

    [DBTable("Templates", new string[] { "TemplateID" }, "TemplateID", "FillPricekey")]
    public class BaseTemplate : Dramelio.TORVARABase, ICloneable
    {

        private Dictionary<string, object> _ExtraFields = new Dictionary<string, object>();
        System.Collections.ArrayList _BodyFields;
        System.Collections.ArrayList _innerObjects = new System.Collections.ArrayList();
        string _Content;
        // Working buffer for rendering. ToString resets it from Content before ProcessFields and
        // ProcessSections edit it, so calling those two directly works on whatever the last
        // ToString left here.
        string _output = "";


        System.Collections.ArrayList _Sections;
        int _TemplateID;
        string _TemplateName;
        public const string StartTemplateTag = "@starttemplate@";
        public const string EndTemplateTag = "@closetemplate@";
        public const string NewPageTag = "<newpage></newpage>";
        public const string NATag = "<u>N/A</u>";
        public const string BaseStartTag = "<";
        public const string BaseEndTag = ">";
        public const string CacheStartTag = "template:";
        TemplateType _Type;

        #region Property Definitions

        public BaseTemplate()
        {
            _TemplateName = "";
            _Content = "";

        }

        // A zero id skips loading and, unlike the parameterless constructor, leaves the name and
        // content fields unset rather than empty.
        public BaseTemplate(int TemplateID)
        {
            if (TemplateID != 0)
                Load(TemplateID);
        }
        

        [DBField("TemplateID", SqlDbType.Int, false, false)]
        public virtual int TemplateID
        {
            get { return _TemplateID; }
            // Unlike the other mapped properties, assigning the id does not set dirty.
            set
            {
                _TemplateID = value;
            }
        }


        [DBField("TemplateName", SqlDbType.NVarChar, false, false)]
        public virtual string TemplateName
        {
            get { return _TemplateName; }
            set
            {
                // Only a changed value marks the object dirty, so assigning the same name twice
                // has no effect.
                if (_TemplateName != value)
                    dirty = true;
                _TemplateName = value;
            }
        }

        [DBField("Type", SqlDbType.Int, false, false)]
        public virtual TemplateType Type
        {
            get { return _Type; }
            set
            {
                if (_Type != value)
                    dirty = true;
                _Type = value;
            }
        }

        [DBField("MessageContent", SqlDbType.NText, false, false)]
        public virtual string Content
        {
            get { return _Content; }
            set
            {
                if (_Content != value)
                    dirty = true;
                _Content = value;
            }
        }

        /// <summary>
        /// method to return an arrayList with all the inner objects as either an instance of itself or a special class for the object
        /// </summary>
        public virtual System.Collections.ArrayList InnerObjects
        {
            get { return _innerObjects; }
            protected set { _innerObjects = value; }
        }


        /// <summary>
        /// Gets An instance of Sections within the body
        /// </summary>
        public virtual System.Collections.ArrayList BodySections
        {

            get
            {
                // Parsed once and kept. For "a<section x>b</section>c", i1 is 1, the ">" is at 11
                // and "</section>" at 13, so the section text taken is Substring(1, 22), which is
                // "<section x>b</section>".
                if (_Sections == null)
                {

                    _Sections = new System.Collections.ArrayList();
                    int i1 = 0;

                    int i = 0;
                    string sect = "";
                    int j = -1;

                    while (i1 != -1)
                    {
                        i1 = Content.IndexOf("<section", j + 1);

                        if (i1 != -1)
                        {
                            i = Content.IndexOf(">", i1 + 2);
                            i = Content.IndexOf("</section>", i + 2);
                        }


                        // A start tag with no closing "</section>" after it ends the scan, and any
                        // later sections are not collected.
                        if ((i1 != -1) & (i != -1))
                        {
                            sect = Content.Substring(i1, (i - i1) + "</section>".Length);
                            _Sections.Add(new BodySection(sect, this));
                        }
                        else
                            break;

                        // The next search starts just past the start of this closing tag, so each
                        // close tag ends at most one section and an inner "<section" is matched by
                        // the first close after it.
                        j = i;
                    }


                }
                return _Sections;
            }

            protected set { _Sections = value; }
        }


        /// <summary>
        /// Gets An instance of Sections within the body
        /// </summary>
        public virtual System.Collections.ArrayList BodyFields
        {

            get
            {
                if (_BodyFields == null)
                {

                    // Sections are cut out of a copy of Content first, so fields that sit inside a
                    // section are not collected as top-level fields.
                    _BodyFields = new System.Collections.ArrayList();
                    string cnt = Content;
                    int i1 = 0;

                    int i = 0;
                    string sect = "";

                    #region Removing SEctions

                    while (i1 != -1)
                    {
                        i1 = cnt.IndexOf("<section");

                        if (i1 != -1)
                        {
                            // A "<section" with no close tag makes this -1, and the removal
                            // stops there.
                            i = cnt.IndexOf("</section>", i1 + "<section".Length);
                            if (i == -1)
                                break;
                            sect = cnt.Substring(i1, (i - i1) + "</section>".Length);
                            // Replace removes every identical copy of this section text at once,
                            // and the loop then searches again from the beginning.
                            cnt = cnt.Replace(sect, "");
                        }

                    }
                    #endregion

                    i1 = -1;
                    while (true)
                    {
                        // Each match runs from "<field" through the next ">", inclusive. A
                        // "<field" with no later ">" is skipped and the search moves on by one
                        // character.
                        i1 = cnt.IndexOf("<field", i1 + 1);
                        if (i1 == -1)
                            break;

                        i = cnt.IndexOf(">", i1 + 2);

                        if ((i1 != -1) & (i != -1))
                        {
                            sect = cnt.Substring(i1, (i - i1) + 1);
                            _BodyFields.Add(new BodyField(sect, this));
                        }
                    }

                }
                return _BodyFields;
            }

            protected set { _BodyFields = value; }
        }


        /// <summary>
        /// Holds index key/pair vales.
        /// </summary>
        public virtual Dictionary<string, object> ExtraFields
        {
            get { return _ExtraFields; }

            set { _ExtraFields = value; }

        }

        #endregion


        #region Properties

        /// <summary>
        /// Returns the body of the message without the subject Tags
        /// </summary>
        public string Result
        {
            get
            {
                return ToString();
            }
        }

        /// <summary>
        /// Returns the body of the message without the subject Tags
        /// </summary>
        public string Body
        {
            get
            {
                // Each section is removed by its full text, from "<section" through "</section>";
                // the title tags are left in place.
                string  body = Content;

                // Each section's whole text, from "<section" through "</section>", is taken out.
                foreach (BodySection mySection in BodySections)
                {
                    body = body.Replace(mySection.@base, "");
                }
                return body;
            }
            protected set { }
        }

        /// <summary>
        /// Returns The Title of the message
        /// </summary>
        public string Subject
        {
            get
            {
                return GetTagContent("<title>", "</title>");
            }
        }

        /// <summary>
        /// attempts to grabs the content within the specified tags.
        /// </summary>
        /// <param name="tag"></param>
        /// <param name="endtag"></param>
        /// <returns></returns>
        string GetTagContent(string tag, string endtag)
        {
            string ret = "";
            int s = 0;
            int e = 0;
            // Only Content is lowered, so callers must pass the tags in lowercase. For
            // "<title>Hi</title>", s is 0 and e is 9, giving Substring(7, 2), which is "Hi".
            s = Content.ToLower().IndexOf(tag);
            if (s == -1)
                return "";

            e = Content.ToLower().IndexOf(endtag);

            // With no end tag, or one before the start tag, everything after the start tag is
            // returned.
            if (e < s + tag.Length)
                ret = Content.Substring(s + tag.Length);
            else
              ret = Content.Substring(s + tag.Length, e - s - tag.Length);

            return ret;
        }

        #endregion

        public virtual string ToString()
        {
            // With these defaults, neither marker trims the text; both markers are simply deleted
            // from the full content.
            return ToString(false, false, true);
        }

        public virtual string ToString(bool removeCloseTags, bool removeStartTags , bool SplitWithNewPage=true)
        {
            _output =Content;
            int i = 0;

            // When true, Content must contain EndTemplateTag, since a missing tag gives -1 and
            // Substring(0, -1) throws.
            if (removeCloseTags)
            {
                i = _output.IndexOf(EndTemplateTag);
                _output = _output.Substring(0, i);
                if (SplitWithNewPage)
                    _output = _output + NewPageTag;
            }


            i = 0;
            if (removeStartTags)
            {
                // Same precondition for StartTemplateTag; the text from the marker onward is kept,
                // and the marker itself is deleted by the Replace below.
                i = _output.IndexOf(StartTemplateTag);
                _output = _output.Substring(i);

            }

            _output = _output.Replace(StartTemplateTag, "");
            _output = _output.Replace(EndTemplateTag, "");

            // Fields run before sections. BodyFields excludes section text, so this pass only
            // touches top-level fields, and the section text is left for the section pass.
            ProcessFields();
            ProcessSections();

            return _output;
        }
 
        public void ProcessFields()
        {
            // With no inner objects, both passes return at once and the raw field tags stay in the
            // output instead of becoming N/A.
            if (InnerObjects.Count == 0)
                return;



            for (int i = 0; i <= BodyFields.Count - 1; i++)
            {
                bool found = false;
                BodyField bm = ((BodyField)BodyFields[i]);
                
                // The first object whose ProcessObject returns true handles the field, and the
                // remaining objects are not tried for it.
                foreach (var item in InnerObjects)
                {
                    if (bm.ProcessObject(item, ref _output))
                    {
                        found = true;
                        break;

                    }

                }


                //if undefined
                if (!found)
                {

               
                // Every copy of an unmatched field's tag text in the output is replaced with the
                // underlined N/A marker.
                _output = _output.Replace(bm.@base , NATag);
                }
            }
        }

        public void  ProcessSections()
        {
            if (InnerObjects.Count == 0)
                return ;

            for (int i = 0; i <= BodySections.Count - 1; i++)
            {
                BodySection  rs = ((BodySection)BodySections[i]);
                rs.ProcessObject(InnerObjects, ref _output);
            }
        }

        /// <summary>
        /// load the item from the database
        /// </summary>
        /// <param name="BaseTemplateID"></param>
        public virtual bool Load(int BaseTemplateID)
        {
            // Turns the id into a condition string, such as " TemplateID=7", for the string-based
            // Load.
            return Load(" TemplateID=" + BaseTemplateID);
        }

        /// <summary>
        /// Saves the data
        /// </summary>
        /// <returns></returns>
        public virtual  bool Save()
        {
            return Save(null);
        }

        /// <summary>
        /// Saves the data to the database using an open connection
        /// </summary>
        /// <returns></returns>
        public virtual  bool Save(Dramelio.Data.DataCon dcon)
        {
            base.Save(dcon);

            // Runs only after base.Save returns without throwing; the method then returns true
            // regardless of how the save went.
            Dramelio.Common.Caching.CacheStorage.ResetItem(Dramelio.Common.Caching.CacheItemStatusType.Templates);
            return true;
        }

        /// <summary>
        /// Fills the Class attributes
        /// </summary>
        /// <param name="reader"></param>
        internal void Fill(IDataReader reader, bool CloseReader)
        {

            base.Fill(reader, CloseReader);



        }


        /// <summary>
        /// Trys to extract the Tag name from the string.
        /// </summary>
        /// <param name="str"></param>
        /// <returns></returns>
        public static string GetTagName(string str)
        {
            // str must contain "<field" followed later by a space. For "<field name=x>", i is 0
            // and j is 6, giving "<field".
            int i = str.IndexOf("<field");
            int j = 0;
            if (i != -1)
                j = str.IndexOf(" ", i + 1);
            return str.Substring(i, j - i);
        }

        /// <summary>
        /// Gets all attributes from a specific tag
        /// </summary>
        /// <param name="str"></param>
        /// <returns></returns>
        public static string[] GetTagAttributes(string str)
        {
            int i = str.IndexOf("<");
            int j = str.IndexOf("\"");
            int k = 0;
            string qoutedString = null;


            // Only the first pair of double quotes is protected. Its spaces become "_|_" so the
            // split below keeps a quoted value together.
            if (j != 0)
                k = str.IndexOf("\"", j + 1);

            if (j != -1 && k != -1)
            {
                // The substring starts at the opening quote and stops before the closing one. For
                // <field name="a b" x=1>, it is "a b without the closing quote, and it becomes
                // "a_|_b.
                qoutedString = str.Substring(j, k - j);
                str = str.Replace(qoutedString, qoutedString.Replace(" ", "_|_"));
            }


            i = str.IndexOf(" ", i + 1);
            str = str.Substring(i);
            str = str.Replace(">", "");
            // In that example, the text after the tag name with ">" removed splits into
            // name="a_|_b" and x=1.
            string[] retArr = str.Split(new char[] { System.Convert.ToChar(" ") }, StringSplitOptions.RemoveEmptyEntries);


            for (int i1 = 0; i1 <= retArr.Length - 1; i1++)
            {

                // Restores the protected spaces and drops every quote, so the example becomes the
                // two items name=a b and x=1.
                retArr.SetValue(retArr[i1].Replace("_|_", " ").Replace("\"", ""), i1);

            }
            return retArr;

        }

        /// <summary>
        /// gets the specific value from a Field Tag on an HTML Content...   specifically designed for use with my Templates
        /// </summary>
        /// <param name="str"></param>
        /// <param name="TagName"></param>
        /// <returns></returns>
        public static string GetTagValue(string str, string TagName)
        {
            string[] attr = GetTagAttributes(str);
            string ret = "";

            for (int i = 0; i <= attr.Length - 1; i++)
            {
                // The attribute is lowered but TagName is not, so TagName must be lowercase to
                // match. The first attribute that contains it wins, and the value is what remains
                // after removing TagName and every "=".
                int index = attr[i].ToLower().IndexOf(TagName);
                if (index != -1)
                {
                    ret = attr[i].Replace(TagName, "").Replace("=", "");
                    return ret;
                }
            }

            return "";
        }


        public  virtual BaseTemplate  Clone()
        {
            // The copy takes only the id, name, type and content fields. It starts with empty
            // inner objects and extra fields, and it parses its sections and fields afresh on
            // first read. Writing the fields directly leaves the dirty flag untouched.
            BaseTemplate temp = new BaseTemplate();
            temp._BodyFields = null;
            temp._Content = this._Content;
            temp._output = "";
            temp._TemplateID = this.TemplateID;
            temp._TemplateName = this.TemplateName;
            temp._Type = this.Type;
            return temp;

        }

    }
}
