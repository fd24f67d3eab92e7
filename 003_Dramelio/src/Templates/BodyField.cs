/*
 * Each instance holds one field tag taken from a template body and replaces that exact tag text in
 * an output string with a resolved value. The constructor reads the name, dot-separated type path,
 * prefix, suffix and format attributes through BaseTemplate.GetTagValue. ProcessObject tries
 * sources in a fixed order: the parent template's ExtraFields keyed by the lowercased, trimmed
 * name, then special fields, then a property found by walking the type path from the given object.
 * Looked-up values pass through ParseValue, which formats them, wraps them and escapes them before
 * substitution.
 */
using System;
using System.ComponentModel;
namespace Dramelio.Templates
{

   public class BodyField
   {
      public const string StartTag = "<field";
      public const string EndTag = ">";
      public const string NameTag = "name";
      public const string TypeTag = "type";
      public const string FormatTag = "format";
      public const string PrefixTag = "prefix";
      public const string SuffixTag = "suffix";
      public const string CloseTag = "</field>";
      public const string SpecialField = "specialfield";
      /// <summary>
      /// The full raw tag text; each replacement searches the output for this exact string, so
      /// every identical occurrence is replaced at once.
      /// </summary>
      internal string @base;
      //store all value type will be replaced here
      internal SpecialFields _SpecialFieldValues;
      private BaseTemplate Parent;
      private string _Format;
      private string _Name;
      private string[] _TypeCodes;
      private string _Prefix;
      private string _Suffix;
      private object _value;

      public BodyField(string Field, BaseTemplate ParentTemplate)
      {
         @base = Field;
         _Name = BaseTemplate.GetTagValue(Field, NameTag);
         // A type such as "Order.Customer(Buyer)" becomes ["Order", "Customer(Buyer)"]; empty
         // segments are dropped, so "a..b" yields two codes.
         _TypeCodes = BaseTemplate.GetTagValue(Field, TypeTag).Split(new char[] { Convert.ToChar(".") }, StringSplitOptions.RemoveEmptyEntries);
         _Suffix = BaseTemplate.GetTagValue(Field, SuffixTag);
         _Prefix = BaseTemplate.GetTagValue(Field, PrefixTag);
         _Format = BaseTemplate.GetTagValue(Field, FormatTag);
         Parent = ParentTemplate;
      }

      public string Format
      {
         get
         {
            return _Format;
         }
      }

      public virtual string Prefix
      {
         get
         {
            return _Prefix;
         }
         set
         {
            _Prefix = value;
         }
      }

      public virtual string Suffix
      {
         get
         {
            return _Suffix;
         }
         set
         {
            _Suffix = value;
         }
      }

      public string[] TypeCodes
      {
         get
         {
            return _TypeCodes;
         }
      }

      public string Name
      {
         get
         {
            return _Name;
         }
      }



      public object Value
      {
         get
         {
            return _value;
         }
      }



      public SpecialFields SpecialFieldValues
      {
         get
         {
            return _SpecialFieldValues;
         }
      }


      #region Logic
      private string ParseValue(object Value)
      {
         string strReturn = Value != null ? Value.ToString() : string.Empty;
         // If string.Format throws, the exception is swallowed and the plain ToString text is
         // kept; a format "{0:N2}" with 3.5 gives "3.50".
         if (_Format.Trim().Length > 0)
         {
            try
            {
               strReturn = string.Format(Format, Value);
            }
            catch (Exception)
            {
            }
         }
         // Prefix and suffix are added only around non-empty text, so a null value becomes an
         // empty replacement without them.
         if (strReturn.Length > 0)
            strReturn = _Prefix + strReturn + _Suffix;
         // Escaping runs after wrapping, so ampersands and newlines in the prefix or suffix are
         // converted too, and leading spaces of the prefix are trimmed.
         ValidateValue(ref strReturn);
         return strReturn;
      }

      public virtual bool ProcessObject(object obj, ref string output)
      {
         // Extra fields win over special fields and object properties with the same name.
         if (Parent.ExtraFields.ContainsKey(Name.ToLower().Trim()))
         {
            output = output.Replace(@base, ParseValue(Parent.ExtraFields[Name.ToLower().Trim()]));
            return true;
         }
         if (IsSpecialField())
         {
            return ProcessSpField(ref output);
         }
         else
         {

            obj = GetFieldObject(obj);
            if (obj != null)
            {
               PropertyDescriptorCollection props = TypeDescriptor.GetProperties(obj);
               for (int i = 0; i < props.Count; i++)
               {
                  PropertyDescriptor prop = props[i];
                  // Property names are matched case-insensitively; a getter that throws is skipped
                  // and the search goes on, and if nothing succeeds the output stays unchanged and
                  // false is returned.
                  if (IsPropertyFound(prop.Name))
                  {
                     try
                     {
                        _value = prop.GetValue(obj);
                        output = output.Replace(@base, ParseValue(_value));

                        return true;
                     }
                     catch (Exception)
                     {
                     }
                  }
               }
            }
            return false;
         }
      }

      private bool ProcessSpField(ref string output)
      {
         // Reads the raw type attribute again instead of using the split codes; ItemNum comes from
         // _SpecialFieldValues, which must already be assigned before this runs.
         switch (BaseTemplate.GetTagValue(@base, TypeTag).Trim().ToLower())
         {
            case "itemnumber":
               output = output.Replace(@base, SpecialFieldValues.ItemNum.ToString());
               return true;

            case "now":
               output = output.Replace(@base, DateTime.Now.ToString(Format));
               return true;

            default:
               return false;
         }
      }

      private void ValidateValue(ref string strVal)
      {
         // The ampersand is escaped before "<br/>" is inserted; "\r\n" becomes "\r<br/>".
         strVal = strVal.Replace("&", "&amp;").TrimStart();
         strVal = strVal.Replace("\n", "<br/>");
      }

      private bool IsPropertyFound(string propName)
      {
         if ((propName.Trim().ToLower() == Name.Trim().ToLower()))
         {
            return true;
         }
         return false;
      }

      /// <summary>
      /// Resolves one step of the type path: "Customer(Buyer)" gives typeCode "Customer" and
      /// propName "Buyer". If the object's own type name matches, the object itself is returned;
      /// otherwise its properties are searched by type name.
      /// </summary>
      private object GetFieldObject(object obj, string typeCode)
      {
         string propName = "";
         int k = typeCode.IndexOf("(");
         if (k != -1)
         {
            propName = (typeCode.Substring(k)).Replace("(", "").Replace(")", "");
            typeCode = typeCode.Substring(0, k);
         }

         if ((obj.GetType().Name.Trim().ToLower() == typeCode.ToLower().Trim()))
         {
            return obj;
         }
         else
         {
            PropertyDescriptorCollection props = TypeDescriptor.GetProperties(obj);
            for (int i = 0; i < props.Count; i++)
            {
               PropertyDescriptor prop = props[i];
               string pName = Name;
               if (propName.Length > 0)
                  pName = propName;
               // With an explicit name in parentheses, only the property with both that type and
               // that name is returned.
               if (propName.Length > 0 && prop.PropertyType.Name.Trim().ToLower() == typeCode.Trim().ToLower())
               {
                  try
                  {
                     if (((!string.IsNullOrEmpty(propName)) && prop.Name.Trim().ToLower() == pName.Trim().ToLower()))
                     {
                        return prop.GetValue(obj);
                     }
                  }
                  catch (Exception)
                  {
                  }
               }
               else if ((prop.PropertyType.Name.Trim().ToLower() == typeCode.Trim().ToLower()))
               {
                  try
                  {
                     if (((!string.IsNullOrEmpty(propName)) && prop.Name.Trim().ToLower() == pName.Trim().ToLower()))
                     {
                        return prop.GetValue(obj);
                     }
                     // Without a name in parentheses, the first property whose type name matches
                     // is returned.
                     return prop.GetValue(obj);
                  }
                  catch (Exception)
                  {
                  }
               }

            }
         }
         return null;
      }

      /// <summary>
      /// Applies each type code in turn to the previous result; with codes ["Order", "Customer"]
      /// and an Order object, step one returns the object itself and step two returns its
      /// Customer-typed property. With no codes the object is returned unchanged.
      /// </summary>
      private object GetFieldObject(object obj)
      {
         object recObj = obj;
         for (int i = 0; i <= _TypeCodes.Length - 1; i++)
         {
            // Any step that yields null ends the walk with null.
            if (recObj == null)
               return null;
            recObj = GetFieldObject(recObj, _TypeCodes[i]);
         }
         return recObj;
      }

      internal bool IsSpecialField()
      {
         // True only when the specialfield attribute reads "true", ignoring case and surrounding
         // spaces.
         if ((BaseTemplate.GetTagValue(@base, BodyField.SpecialField).ToLower().Trim() == "true"))
         {
            return true;
         }
         return false;
      }
      #endregion
   }
}
