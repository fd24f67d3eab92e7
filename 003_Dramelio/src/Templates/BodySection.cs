/*
 * Parses one section block of a template, from its "<section ...>" header through its closing tag,
 * and renders it against caller data. The constructor reads the name, type codes and a minimum row
 * count from the header, and SectionFields lazily cuts the block into BodyField pieces.
 * ProcessObject takes the first caller object whose type name matches a type code and reads its
 * property named like the section. It then replaces the whole block in the output: once for a
 * single object, once per item for a list padded with blank rows to MinRecords, or with the raw
 * content when nothing matches. SpecialFields carries running item numbers and totals.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Collections;
using Dramelio.Data;
using System.ComponentModel;
using System.Reflection;

namespace Dramelio.Templates
{
    public struct SpecialFields
    {
        public decimal ItemGreaterValue;
        public decimal ItemLesserValue;
        public int ItemNum;
        public decimal ItemTotal;

        public SpecialFields(int ItemNumber)
        {
            // Assigning a fresh default struct zeroes all four fields before ItemNum is set, as a
            // struct constructor must assign every field.
            this = new SpecialFields();
            ItemNum = ItemNumber;
            ItemTotal = 0;
        }

        public void CopyFrom(SpecialFields spField)
        {
            ItemNum = spField.ItemNum;
            ItemTotal = spField.ItemTotal;
            ItemGreaterValue = spField.ItemGreaterValue;
            ItemLesserValue = spField.ItemLesserValue;
        }
    }

    public class BodySection
    {
        public const string StartTag = "<section";
        public const string EndTag = ">";
        public const string CloseTag = "</section>";
        public const string NameTag = "name";
        public const string TypeTag = "type";
        public const string MinRecordsTag = "minrecords";

        #region  Local Variables 

        readonly BaseTemplate Parent;

        /// <summary>
        /// The full raw section text, from header to closing tag; ProcessObject replaces exactly
        /// this text in the output, and SectionFields scans it for fields.
        /// </summary>
        internal readonly string @base;

        private string _BaseName;

        readonly string _Name;

        private int _MinRecords;


        readonly string[] _TypeCodes;

        readonly string _content;

        ArrayList _SectionFields;
        #endregion

        public BodySection(string SectionBase, BaseTemplate ParentTemplate)
        {
            this.@base = SectionBase;
            int StrIndex = 0;
            int EndIndex = 0;
            // The header runs from the first "<section" to the first ">" after it; for "<section
            // name=Items type=Order.Line>rows</section>" that is everything up to and including
            // the ">" before "rows".
            StrIndex = SectionBase.IndexOf(StartTag);
            EndIndex = SectionBase.IndexOf(EndTag, StrIndex + StartTag.Length);
            this._BaseName = SectionBase.Substring(StrIndex, (EndIndex - StrIndex) + EndTag.Length);
            this._Name = BaseTemplate.GetTagValue(_BaseName, NameTag);
            // If the type tag's value is Order.Line, this gives the two codes Order and Line, and
            // IsTypeFound accepts an object whose type name matches either one.
            this._TypeCodes = (BaseTemplate.GetTagValue(_BaseName, TypeTag)).Split(Convert.ToChar("."));
            // The body is the text from the header's length onward with every "</section>"
            // removed; each rendered copy starts from it.
            this._content = (SectionBase.Substring(_BaseName.Length)).Replace(BodySection.CloseTag, "");

            //To set the number of records min in the page
            this._MinRecords = Dramelio.Data.AConv.ToInt(BaseTemplate.GetTagValue(_BaseName, MinRecordsTag));

            // Item numbering starts at 1 with a zero total; these counters are only set here, so
            // they keep running across later ProcessObject calls on the same section.
            SpecialFieldsController = new SpecialFields(1);

            this.Parent = ParentTemplate;

        }

        //<summary>
        //The minimum number of records in the print page
        //</summary>

        public virtual int MinRecords
        {
            get
            {
                return _MinRecords;

            }
            set
            {
                _MinRecords = value;

            }

        }


        public ArrayList SectionFields
        {
            get
            {
                //If the field has no value, then we will populate the fields array
                if ((_SectionFields == null))
                {
                    _SectionFields = new ArrayList();
                    int StrIndex = 0;
                    int EndIndex = 0;
                    string BaseField = "";

                    // Loops while StrIndex is zero or more. After a field is found, the search
                    // restarts one character past its start so the same start tag isn't found
                    // again, and the loop ends when IndexOf returns -1.
                    while ((StrIndex > 0) || (StrIndex == 0))
                    {
                        if ((StrIndex > 0))
                        {
                            StrIndex = StrIndex + 1;

                        }

                        StrIndex = @base.IndexOf(BodyField.StartTag, StrIndex);
                        if ((StrIndex == -1))
                        {
                            break;

                        }

                        EndIndex = @base.IndexOf(BodyField.EndTag, StrIndex + BodyField.StartTag.Length);
                        // A start tag with no end tag after it adds no field, and the search moves
                        // on past it.
                        if ((StrIndex != -1) & (EndIndex != -1))
                        {
                            BaseField = @base.Substring(StrIndex, (EndIndex - StrIndex) + BodyField.EndTag.Length);
                            _SectionFields.Add(new BodyField(BaseField, Parent));
                        }
                    }

                }

                return _SectionFields;

            }
        }


        public string[] TypeCodes
        {
            get { return _TypeCodes; }
        }

        /// <summary>
        /// Running item number and total for special fields, advanced by PopulateSpecialField for
        /// each special field processed.
        /// </summary>
        private SpecialFields SpecialFieldsController;

        /// <summary>
        /// For special fields, gives the field the item number before the counters move on, so
        /// the rows are numbered 1, 2, 3. With values 5 and 7, the first field sees number 1 and the
        /// second number 2. The total (5, then 12) grows in this section's counters only: the
        /// field's total stays 0, as CopyFrom fills a copy of the field's struct.
        /// </summary>
        private void PopulateSpecialField(ref BodyField Fld)
        {
            try
            {
                if (Fld.IsSpecialField())
                {
                    Fld._SpecialFieldValues = new SpecialFields(SpecialFieldsController.ItemNum);
                    SpecialFieldsController.ItemNum += 1;
                    SpecialFieldsController.ItemTotal += Convert.ToDecimal(Fld.Value);
                    SpecialFields sf = Fld.SpecialFieldValues;
                    sf.CopyFrom(SpecialFieldsController);

                }

            }
            catch (Exception)
            {
            }

        }

        private bool IsPropertyFound(string propName)
        {
            // Comparison ignores case and surrounding spaces, so a property named Items matches a
            // section named " items".
            if ((propName.Trim().ToLower() == _Name.Trim().ToLower()))
            {
                return true;
            }
            else
            {
                return false;
            }

        }

        public object GetSectionObject(ArrayList ObjectsCollection)
        {
            // Only the first object whose type matches is examined: if it has no property named
            // like the section, the loop stops and null is returned without trying later objects.
            foreach (object obj in ObjectsCollection)
            {

                if (IsTypeFound(obj))
                {
                    PropertyDescriptorCollection ObjProperties = TypeDescriptor.GetProperties(obj);

                    int i = 0;


                    for (i = 0; i <= ObjProperties.Count - 1; i++)
                    {
                        PropertyDescriptor propdesc = ObjProperties[i];
                        if (IsPropertyFound(propdesc.Name))
                        {
                            return propdesc.GetValue(obj);
                        }
                    }

                    break;
                }

            }

            return null;

        }

        private bool IsTypeFound(object obj)
        {
            for (int i = 0; i <= _TypeCodes.Length - 1; i++)
            {
                // Compares the short runtime type name, without namespace, ignoring case and
                // surrounding spaces.
                if (obj.GetType().Name.ToLower().Trim() == _TypeCodes[i].ToLower().Trim())
                {
                    return true;
                }
            }

            return false;

        }

        public bool ProcessObject(ArrayList innerObjs, ref string output)
        {

            string StrObj = null;
            string Content = _content;
            StrObj = _content;

            object obj = GetSectionObject(innerObjs);
            // With no matching object the block is replaced by its raw body, field tags included,
            // and false tells the caller nothing was bound.
            if (obj == null)
            {
                output = output.Replace(@base, StrObj);
                return false;

            }
            else if (obj is IList)
            {
                IList objInnerList = (IList)obj;

                StrObj = "";
                 int cntr = 0;

                //SectionFields.Count is the Templates Fields and objInnerList.Count is the user Data Fields

                 bool ObjectFound = false;
                 // Each item gets a fresh copy of the body, and every field writes into that copy.
                 foreach (object objitem in objInnerList)
                 {
                     Content = _content;

                     int whichFld = 0;

                     for(int x = 0; x <= SectionFields.Count - 1; x++)
                     {

                         ObjectFound = true;
                         BodyField Fld = (BodyField)SectionFields[x];

                         whichFld += 1;

                        PopulateSpecialField(ref Fld);

                         Fld.ProcessObject(objitem, ref Content);
                    }
                    
                    // ObjectFound only becomes true when the section has at least one field, so a
                    // section without fields renders nothing for its items.
                    if (ObjectFound == true)
                    {
                        StrObj = StrObj + Content;
                    }
                     cntr++;
                }
                // Pads short lists with blank rows: with MinRecords 5 and 3 items, two more copies
                // of the body are added with every field tag removed. Lists at or above the
                // minimum get no padding.
                if (MinRecords > 0)
                {
                    for (int i = 1; i <= this.MinRecords - (cntr); i++)
                    {
                        Content = _content;
                        for (int x = 0; x <= SectionFields.Count - 1; x++)
                        {
                            BodyField Fld = (BodyField)SectionFields[x];
                            Content = Content.Replace(Fld.@base, "");
                        }

                        StrObj = StrObj + Content;
                    }
                }
            }
            else
            {
                //Fills in there will be one occurance from the body section

                for (int x = 0; x <= SectionFields.Count - 1; x++)
                {
                    BodyField Fld = (BodyField)SectionFields[x];

                    PopulateSpecialField(ref Fld);
                        Fld.ProcessObject(obj, ref StrObj);

                }
            }

            // Replaces every occurrence of the raw section text in the output with the rendered
            // text.
            output = output.Replace(@base, StrObj);
            return true;

        }

    }
}
