/*
 * Holds a fixed set of boolean flags and two integer identifiers, each in a private field behind a
 * virtual property that passes values straight through. No property checks or links to another, so
 * callers may set any combination in any order. A new instance has every flag false and both
 * identifiers zero.
 */
using System;

namespace Dramelio.Model.Employees.Groups
{
	/// <summary>
	/// Runtime serialization works on the private fields, so renaming or removing an m_ field
	/// changes the serialized shape and can break reading data written earlier.
	/// </summary>
	[Serializable]
	public class EmployeeGroupRuleCollection
	{
		/// <summary>
		/// The flag fields have no initializer, so each starts as false.
		/// </summary>
		private bool m_ReOpenCase;
		private bool m_AddCase;
		private bool m_AUAddUser;
		private bool m_AUEditUser;
		private bool m_AUAssignUserToGroup;
		private bool m_AGAdd;
		private bool m_AGEdit;
		private bool m_ACAdd;
		private bool m_EditCase;
		private bool m_ViewCase;
		private bool m_PrintCase;
		private bool m_DeleteCase;
		private bool m_CancelCase;
		private bool m_ACSetup;
		/// <summary>
		/// Neither identifier is checked, so zero, negative or duplicate values are accepted.
		/// </summary>
		private int m_ID;
		private int m_GroupID;
		private bool m_ALAddItem;
		private bool m_ALEditItem;
		private bool m_ALDeleteItem;
		private bool m_ACUAdd;
		private bool m_ACUEdit;
		private bool m_ALDeactivate;
		private bool m_ChangeInvoices;

		/// <summary>
		/// The parameterless constructor sets nothing, leaving every field at its default, and lets
		/// code create the object without arguments.
		/// </summary>
		public EmployeeGroupRuleCollection(){}

		/// <summary>
		/// Each property is virtual, so a subclass may override its getter or setter; an override
		/// that skips the base call stops the matching field from being read or written.
		/// </summary>
		public virtual bool ReOpenCase
		{
			get
			{
				return m_ReOpenCase;
			}
			set
			{
				m_ReOpenCase = value;
			}
		}

		public virtual bool AddCase
		{
			get
			{
				return m_AddCase;
			}
			set
			{
				m_AddCase = value;
			}
		}

		public virtual bool AUAddUser
		{
			get
			{
				return m_AUAddUser;
			}
			set
			{
				m_AUAddUser = value;
			}
		}

		public virtual bool AUEditUser
		{
			get
			{
				return m_AUEditUser;
			}
			set
			{
				m_AUEditUser = value;
			}
		}

		public virtual bool AUAssignUserToGroup
		{
			get
			{
				return m_AUAssignUserToGroup;
			}
			set
			{
				m_AUAssignUserToGroup = value;
			}
		}

		public virtual bool AGAdd
		{
			get
			{
				return m_AGAdd;
			}
			set
			{
				m_AGAdd = value;
			}
		}

		public virtual bool AGEdit
		{
			get
			{
				return m_AGEdit;
			}
			set
			{
				m_AGEdit = value;
			}
		}
		public virtual bool ACAdd
		{
			get
			{
				return m_ACAdd;
			}
			set
			{
				m_ACAdd = value;
			}
		}

		public virtual bool EditCase
		{
			get
			{
				return m_EditCase;
			}
			set
			{
				m_EditCase = value;
			}
		}

		public virtual bool ViewCase
		{
			get
			{
				return m_ViewCase;
			}
			set
			{
				m_ViewCase = value;
			}
		}

		public virtual bool PrintCase
		{
			get
			{
				return m_PrintCase;
			}
			set
			{
				m_PrintCase = value;
			}
		}

		public virtual bool DeleteCase
		{
			get
			{
				return m_DeleteCase;
			}
			set
			{
				m_DeleteCase = value;
			}
		}

		public virtual bool CancelCase
		{
			get
			{
				return m_CancelCase;
			}
			set
			{
				m_CancelCase = value;
			}
		}

		public virtual bool ACSetup
		{
			get
			{
				return m_ACSetup;
			}
			set
			{
				m_ACSetup = value;
			}
		}

		public virtual int ID
		{
			get
			{
				return m_ID;
			}
			set
			{
				m_ID = value;
			}
		}

		/// <summary>
		/// GroupID is stored apart from ID; nothing here ties the two together.
		/// </summary>
		public virtual int GroupID
		{
			get
			{
				return m_GroupID;
			}
			set
			{
				m_GroupID = value;
			}
		}

		public virtual bool ALAddItem
		{
			get
			{
				return m_ALAddItem;
			}
			set
			{
				m_ALAddItem = value;
			}
		}

		public virtual bool ALEditItem
		{
			get
			{
				return m_ALEditItem;
			}
			set
			{
				m_ALEditItem = value;
			}
		}

		public virtual bool ALDeleteItem
		{
			get
			{
				return m_ALDeleteItem;
			}
			set
			{
				m_ALDeleteItem = value;
			}
		}

		public virtual bool ACUAdd
		{
			get
			{
				return m_ACUAdd;
			}
			set
			{
				m_ACUAdd = value;
			}
		}

		public virtual bool ACUEdit
		{
			get
			{
				return m_ACUEdit;
			}
			set
			{
				m_ACUEdit = value;
			}
		}

		public virtual bool ALDeactivate
		{
			get
			{
				return m_ALDeactivate;
			}
			set
			{
				m_ALDeactivate = value;
			}
		}

		/// <summary>
		/// Setting this flag changes no other field.
		/// </summary>
		public virtual bool ChangeInvoices
		{
			get
			{
				return m_ChangeInvoices;
			}
			set
			{
				m_ChangeInvoices = value;
			}
		}
	}
}
