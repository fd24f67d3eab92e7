/*
 * Holds a named item with an integer type and up to nine value slots that template code reads by
 * position. When a slot is null, its getter first raises DataNeeded with the slot's zero-based
 * index and the backing field by ref, so a handler can fill values on demand; theType likewise
 * raises DataTypeNeeded while it is -1. The constructors route through Init. GetValue, the typed
 * getters and both SetItemValue overloads map indexes 0 to 8 onto theValue through theValue9.
 */
using System;
using System.Data;
using Dramelio.Data;

namespace Dramelio.Templates
{
    [Serializable]
    public class ItemObject
    {
        #region "events"

        /// <summary>
        /// ColumnIndex is the zero-based slot, 0 for theValue up to 8 for theValue9; Value is the
        /// slot's backing field passed by ref, so whatever the handler assigns is stored in the
        /// item.
        /// </summary>
        public delegate void DataNeededEventHandler(object sender, int ColumnIndex, ref object Value);

        public event DataNeededEventHandler DataNeeded;

        /// <summary>
        /// Receives the current type value by value, so a handler cannot change the type through
        /// this parameter.
        /// </summary>
        public delegate void DataTypeNeededEventHandler(int value);

        public event DataTypeNeededEventHandler DataTypeNeeded;

        #endregion


        /// <summary>
        /// Leaves the name null, the type 0 and every slot null, so the first read of any slot
        /// raises DataNeeded if a handler is attached.
        /// </summary>
        public ItemObject() { }

        /// <summary>
        /// Stores the name and first value with type 0; the other slots stay null.
        /// </summary>
        public ItemObject(string Name, object Value)
        {
            Init(Name, 0, Value);
        }

        /// <summary>
        /// Same as the two-argument form but with an explicit type; Value2 onward stay null.
        /// </summary>
        public ItemObject(string Name, object Value, int Type)
        {
            Init(Name, Type, Value, null);

        }

        public ItemObject(string Name, object Value, object Value2, int Type)
        {
            Init(Name, Type, Value, Value2);

        }

        public ItemObject(string Name, object Value, object Value2, object Value3, int Type)
        {
            Init(Name, Type, Value, Value2, Value3);

        }

        public ItemObject(string Name, object Value, object Value2, object Value3, object Value4, int Type)
        {
            Init(Name, Type, Value, Value2, Value3, Value4);

        }

        /// <summary>
        /// value5 and value6 go to theValue5 and theValue6; theValue7 to theValue9 stay null.
        /// </summary>
        public ItemObject(string Name, object Value, object Value2, object Value3, object Value4, object value5, object value6, int Type)
        {
            Init(Name, Type, Value, Value2, Value3, Value4, value5, value6);

        }


        #region fields

        private string _theName;
        public virtual string theName
        {
            get { return _theName; }
            set { _theName = value; }
        }

        private int _theType;

        public virtual int theType
        {
            get
            {

                // Only the sentinel -1 triggers the event. The getter then returns _theType as it
                // stands, which a handler can change only through the setter.
                if (_theType == -1 && DataTypeNeeded != null)
                {

                    DataTypeNeeded(_theType);

                }

                return _theType;

            }
            set { _theType = value; }
        }

        private object _theValue;
        public virtual object theValue
        {
            get
            {

                // Lazy fill: a handler that leaves the field null is asked again on every later
                // read.
                if (_theValue == null && DataNeeded != null)
                    DataNeeded(this, 0, ref _theValue);

                return _theValue;

            }
            set { _theValue = value; }
        }


        private object _theValue2;
        public virtual object theValue2
        {
            get
            {

                // Slot index 1, matching GetValue(1) and SetItemValue(Value, 1).
                if (_theValue2 == null && DataNeeded != null)
                    DataNeeded(this, 1, ref _theValue2);

                return _theValue2;

            }
            set { _theValue2 = value; }
        }

        private object _theValue3;
        public virtual object theValue3
        {
            get
            {

                if (_theValue3 == null && DataNeeded != null)
                    DataNeeded(this, 2, ref _theValue3);

                return _theValue3;

            }
            set { _theValue3 = value; }
        }

        private object _theValue4;
        public virtual object theValue4
        {
            get
            {

                if (_theValue4 == null && DataNeeded != null)
                    DataNeeded(this, 3, ref _theValue4);

                return _theValue4;

            }
            set { _theValue4 = value; }
        }


        private object _theValue5;
        public virtual object theValue5
        {
            get
            {

                if (_theValue5 == null && DataNeeded != null)
                    DataNeeded(this, 4, ref _theValue5);

                return _theValue5;

            }
            set { _theValue5 = value; }
        }

        private object _theValue6;
        public virtual object theValue6
        {
            get
            {

                if (_theValue6 == null && DataNeeded != null)
                    DataNeeded(this, 5, ref _theValue6);

                return _theValue6;

            }
            set { _theValue6 = value; }
        }

        private object _theValue7;
        public virtual object theValue7
        {
            get
            {

                if (_theValue7 == null && DataNeeded != null)
                    DataNeeded(this, 6, ref _theValue7);

                return _theValue7;

            }
            set { _theValue7 = value; }
        }

        private object _theValue8;
        public virtual object theValue8
        {
            get
            {

                if (_theValue8 == null && DataNeeded != null)
                    DataNeeded(this, 7, ref _theValue8);

                return _theValue8;

            }
            set { _theValue8 = value; }
        }

        private object _theValue9;
        public virtual object theValue9
        {
            get
            {

                if (_theValue9 == null && DataNeeded != null)
                    DataNeeded(this, 8, ref _theValue9);

                return _theValue9;

            }
            set { _theValue9 = value; }
        }

        private string[] _ValuesArray;

        /// <summary>
        /// A separate string array, not linked to the nine value slots; GetValue and SetItemValue
        /// never touch it.
        /// </summary>
        public virtual string[] ValuesArray
        {

            get { return _ValuesArray; }
            set { _ValuesArray = value; }

        }


        #endregion

        /// <summary>
        /// Raises DataNeeded for any column index, with a caller-supplied value by ref and no check
        /// that the value is null.
        /// </summary>
        private void raiseColumnEvent(int ColumnIndex, ref object Value)
        {
            if (DataNeeded != null)
            {
                DataNeeded(this, ColumnIndex, ref Value);
            }

        }


        /// <summary>
        /// Goes through the property setters, which raise no events, so building an item never
        /// triggers DataNeeded or DataTypeNeeded.
        /// </summary>
        private void Init(string Name, int type = 0, object value = null, object value2 = null, object value3 = null, object value4 = null, object value5 = null, object value6 = null, object value7 = null, object value8 = null, object value9 = null)
        {
            this.theName = Name;
            this.theType = type; //Parameter type
            this.theValue = value; //Parameter value
            this.theValue2 = value2; //Parameter value
            this.theValue3 = value3; //Parameter value
            this.theValue4 = value4; //Parameter value
            this.theValue5 = value5; //Parameter value
            this.theValue6 = value6; //Parameter value
            this.theValue7 = value7; //Parameter value
            this.theValue8 = value8; //Parameter value
            this.theValue9 = value9; //Parameter value
        }

        /// <summary>
        /// Null, or an index outside 0 to 8, gives 0; otherwise the value goes through AConv.ToInt.
        /// Reading through GetValue can raise DataNeeded for an empty slot.
        /// </summary>
        public int GetInt(int index)
        {

            object value = GetValue(index);
            if (value != null)
                return AConv.ToInt(value);
            else
                return 0;

        }

        /// <summary>
        /// Null gives 0; otherwise the value goes through Convert.ToDecimal, which throws for
        /// values it cannot convert, such as the text abc.
        /// </summary>
        public decimal GetDecimal(int index)
        {

            object value = GetValue(index);
            if (value != null)
                return Convert.ToDecimal(value);
            else
                return 0;

        }

        /// <summary>
        /// Null gives an empty string; otherwise Convert.ToString, so 12.5 becomes its text form
        /// under the current culture.
        /// </summary>
        public string GetString(int index)
        {

            object value = GetValue(index);
            if (value != null)
                return Convert.ToString(value);
            else
                return "";

        }

        /// <summary>
        /// Reads through the properties, not the fields, so a DataNeeded handler may fill an empty
        /// slot before it is returned; an index of 9 or -1 matches no case and returns null.
        /// </summary>
        public object GetValue(int index)
        {
            object value = null;
            switch (index)
            {
                case 0:
                    value = this.theValue;
                    break;
                case 1:
                    value = this.theValue2;
                    break;
                case 2:
                    value = this.theValue3;
                    break;
                case 3:
                    value = this.theValue4;
                    break;
                case 4:
                    value = this.theValue5;
                    break;
                case 5:
                    value = this.theValue6;
                    break;
                case 6:
                    value = this.theValue7;
                    break;
                case 7:
                    value = this.theValue8;
                    break;
                case 8:
                    value = this.theValue9;
                    break;
            }

            return value;
        }


        public void SetItemValue(object Value, int Index)
        {
            // When AConv.IsDBNull reports the value as a database null, nothing is stored and the
            // slot keeps its current value.
            if (AConv.IsDBNull(Value))
            {
                return;

            }

            // Index 0 is theValue and 8 is theValue9; any other index is ignored without error.
            switch (Index)
            {
                case 0:
                    this.theValue = Value;
                    break;
                case 1:
                    this.theValue2 = Value;
                    break;
                case 2:
                    this.theValue3 = Value;
                    break;
                case 3:
                    this.theValue4 = Value;
                    break;
                case 4:
                    this.theValue5 = Value;
                    break;
                case 5:
                    this.theValue6 = Value;
                    break;
                case 6:
                    this.theValue7 = Value;
                    break;
                case 7:
                    this.theValue8 = Value;
                    break;
                case 8:
                    this.theValue9 = Value;
                    break;

            }

        }

        public void SetItemValue(object Value)
        {
            if (AConv.IsDBNull(Value))
            {
                return;

            }

            // Fills the first slot that reads as null, in order from theValue to theValue9. Each
            // check goes through the getter, so a slot that a DataNeeded handler fills counts as
            // taken. With theValue and theValue2 set, the value goes to theValue3; when all nine
            // are set, it is dropped.
            if (this.theValue == null)
            {
                this.theValue = Value;

            }
            else if (this.theValue2 == null)
            {
                this.theValue2 = Value;
            }

            else if (this.theValue3 == null)
            {
                this.theValue3 = Value;
            }

            else if (this.theValue4 == null)
            {
                this.theValue4 = Value;
            }

            else if (this.theValue5 == null)
            {
                this.theValue5 = Value;
            }

            else if (this.theValue6 == null)
            {
                this.theValue6 = Value;
            }

            else if (this.theValue7 == null)
            {
                this.theValue7 = Value;
            }

            else if (this.theValue8 == null)
            {
                this.theValue8 = Value;
            }

            else if (this.theValue9 == null)
            {
                this.theValue9 = Value;
            }


        }


    }
}
