using System;
using System.Collections.Generic;
using System.Collections;
using System.ComponentModel;

namespace Dramelio.Data.Common
{
  [Serializable]
  public class GBindingSortedList<T> : GBindingDataList<T>
  {
    ListSortDirection sortDirection;
    PropertyDescriptor sortProperty;

    public GBindingSortedList() { }

    public GBindingSortedList(IList<T> list) : base(list) { }

    /// <summary>
    /// Enables sorting requests, for example from bound grids clicking column headers.
    /// </summary>
    protected override bool SupportsSortingCore { get { return true; } }

    protected override bool IsSortedCore {
      get {
        // Compares adjacent pairs, so an empty or single-item list, or one with no sort property,
        // reports as sorted.
        for (int i = 0; i < Items.Count - 1; ++i) {
          T lhs = Items[i];
          T rhs = Items[i + 1];
          // Get property value to compare
          var prop = SortPropertyCore;
          if (prop != null) {
            object lhvValue = lhs == null ? null : prop.GetValue(lhs);
            object rhsValue = rhs == null ? null : prop.GetValue(rhs);
            // Compare and adjust for sort direction
            int result;
            if (lhvValue == null)
              result = -1; // nulls go first
            else if (rhsValue == null)
              result = 1; // nulls go first
            else
              result = Comparer.Default.Compare(lhvValue, rhsValue);
            if (SortDirectionCore == ListSortDirection.Descending)
              result = -result; // reverse direction if sorting in descending order
            if (result > 0) // Make sure lhs is not greater than rhs
              return false; // They are in the wrong order, stop checking and return false
          }
        }
        return true; // No need to sort if we reach this point
      }
    }

    protected override ListSortDirection SortDirectionCore { get { return sortDirection; } }
    protected override PropertyDescriptor SortPropertyCore { get { return sortProperty; } }

    protected override void ApplySortCore(PropertyDescriptor prop, ListSortDirection direction) {
      this.sortProperty = prop;
      this.sortDirection = direction;
      // The cast relies on BindingList's default List<T> backing store. A list built around
      // another IList<T> throws InvalidCastException here.
      List<T> list = (List<T>)Items;
      // List.Sort is unstable, so items that compare equal may change relative order.
      list.Sort(delegate (T lhs, T rhs) {
        if (sortProperty != null) {
          // Get current property values
          object lhvValue = lhs == null ? null : sortProperty.GetValue(lhs);
          object rhsValue = rhs == null ? null : sortProperty.GetValue(rhs);
          // Compare and adjust for sort direction
          int result;
          // Nulls sort first when ascending and, after the negation below, last when descending.
          if (lhvValue == null)
            result = rhsValue == null ? 0 : -1; // nulls go first
          else if (rhsValue == null)
            result = 1; // nulls go first
          else
            result = Comparer.Default.Compare(lhvValue, rhsValue);
          if (sortDirection == ListSortDirection.Descending)
            result = -result; // reverse direction if sorting in descending order
          return result;
        }
        return 0; // Items are equal when no sort property is set
      });
      OnListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
    }
    /// <summary>
    /// Only clears sort state; items keep their current sorted order.
    /// </summary>
    protected override void RemoveSortCore() {
      sortDirection = ListSortDirection.Ascending;
      sortProperty = null;
    }
  }
}
