namespace Dramelio.Security
{
    #region enums

    /// <summary>
    /// Values are explicit from 0, so GAObjects is also the default.
    /// </summary>
    public enum RoleType { GAObjects = 0, Employees = 1, Clients = 2, Custom = 3, User = Custom }
    /// <summary>
    /// the role check type
    /// </summary>
    public enum RoleCheckType
    {
        Field,
        OnObject,
        OnAction,
        StaticGrant = 3
    }
    /// <summary>
    /// what role apply to
    /// </summary>
    public enum RoleApplyTo
    {
        ToField,
        ToRoleField,
        ToAffectedObject
    }
    /// <summary>
    /// When security check should be done
    /// </summary>
    public enum AuthorizationCheckType
    {
        /// <summary>
        /// Implicit numbering from 0 makes ClientCheck the default, not None.
        /// </summary>
        ClientCheck,
        ObjectCheck,
        EmployeeCheck,
        All,
        None
    }

    /// <summary>
    /// What role type ( for whom the auth object is ... employees, clients, both ) 
    /// </summary>
    public enum ObjectRoleType
    {
        /// <summary>
        /// All is first, so a default-initialized field applies to both clients and employees.
        /// </summary>
        All,
        Clients,
        Employees
    }

    #endregion //enums
}
