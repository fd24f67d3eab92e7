/*
 * Designer toolbox item that adds a TabPageSwitcher, linked to the new strip, whenever a TabStrip
 * is dropped onto a design surface. CreateComponentsCore lets the base class create the
 * components, then finds the strip's parent control through the strip's tree designer. Inside one
 * designer transaction it creates the switcher, raises change notifications on the parent, and
 * sets the switcher's Location and TabStrip through SetProperties. The returned array holds the
 * base components with the switcher appended last.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Design;
using System.ComponentModel.Design;
using System.Windows.Forms.Design;
using System.Runtime.Serialization;

namespace Dramelio.Controls
{
    [Serializable()]
    class TabStripToolboxItem : ToolboxItem
    {
        public TabStripToolboxItem()
            : base()
        { }

        public TabStripToolboxItem(Type toolType)
            : base(toolType)
        { }

        /// <summary>
        /// Deserialization constructor for the Serializable item; Deserialize restores the toolbox
        /// item's state from info.
        /// </summary>
        private TabStripToolboxItem(SerializationInfo info, StreamingContext context)
        {
            Deserialize(info, context);
        }

        protected override IComponent[] CreateComponentsCore(IDesignerHost host)
        {
            IComponent[] addedComponent = base.CreateComponentsCore(host);
            System.Windows.Forms.Control parent = null;
            System.Windows.Forms.Design.ControlDesigner rootDesigner = null;
            TabStrip tabStrip = null;

            IComponentChangeService changeService = (IComponentChangeService)host.GetService(typeof(IComponentChangeService));

            // A parent is resolved only when the first created component is a TabStrip; it is the
            // control of the strip designer's parent designer, for example the form the strip was
            // dropped on.
            if (addedComponent.Length > 0 && addedComponent[0] is TabStrip)
            {
                tabStrip = (addedComponent[0] as TabStrip);
                ITreeDesigner designer = host.GetDesigner(tabStrip) as ITreeDesigner;
                rootDesigner = (designer.Parent as ControlDesigner);
                if (rootDesigner != null)
                {
                    parent = rootDesigner.Control;
                }
            }
            if (host != null)
            {
                TabPageSwitcher switcher = null;

                DesignerTransaction transaction = null;
                try
                {
                    // The switcher creation and its property changes are grouped under one named
                    // transaction, so the designer can treat them as one action.
                    transaction = host.CreateTransaction("add tabswitcher");
                }
                catch (CheckoutException ex)
                {
                    // A canceled checkout returns just the base components with no switcher, while
                    // any other checkout failure is rethrown.
                    if (ex == CheckoutException.Canceled)
                    {
                        return addedComponent;
                    }
                    else
                        throw ex;
                }

                try
                {
                    MemberDescriptor members = TypeDescriptor.GetProperties(rootDesigner)["Controls"];

                    switcher = host.CreateComponent(typeof(TabPageSwitcher)) as TabPageSwitcher;
                    if (changeService != null)
                    {
                        // Changing and changed are raised for the parent's Controls property so
                        // designer services see the parent's control collection as modified after
                        // the switcher is created.
                        changeService.OnComponentChanging(parent, members);
                        changeService.OnComponentChanged(parent, members, null, null);
                    }
                    Dictionary<string, object> switcherProperties = new Dictionary<string, object>();
                    // The switcher sits 3 pixels below the strip with the same left edge; a strip
                    // at Left 10 and Bottom 40 gives Location (10, 43).
                    switcherProperties[@"Location"] = new System.Drawing.Point(tabStrip.Left, tabStrip.Bottom + 3);
                    switcherProperties[@"TabStrip"] = tabStrip;
                    SetProperties(switcher, switcherProperties, host);
                }
                finally
                {
                    // Commit runs in finally, so the transaction is closed even when creating or
                    // configuring the switcher throws.
                    if (transaction != null) transaction.Commit();
                }
                if (switcher != null)
                {
                    // Example: when the base returns [tabStrip], the result is [tabStrip,
                    // switcher].
                    IComponent[] allComponents = new IComponent[addedComponent.Length + 1];
                    Array.Copy(addedComponent, allComponents, addedComponent.Length);
                    allComponents[allComponents.Length - 1] = switcher;
                    return allComponents;
                }
            }
            return addedComponent;
        }

        /// <summary>
        /// Sets each named property through its PropertyDescriptor between changing and changed
        /// notifications, so the designer sees the values as component changes. A key with no
        /// matching property is not set, but the notifications are still raised with a null
        /// descriptor.
        /// </summary>
        private void SetProperties(System.ComponentModel.Component component, Dictionary<string, object> properties, System.ComponentModel.Design.IDesignerHost host)
        {
            System.ComponentModel.Design.IComponentChangeService changeService = (IComponentChangeService)host.GetService(typeof(IComponentChangeService));
            PropertyDescriptor desc;
            foreach (string key in properties.Keys)
            {
                desc = TypeDescriptor.GetProperties(component)[key];
                if (changeService != null)
                {
                    changeService.OnComponentChanging(component, desc);
                }
                if (desc != null)
                {
                    desc.SetValue(component, properties[key]);
                }
                if (changeService != null)
                {
                    changeService.OnComponentChanged(component, desc, null, null);
                }
            }
        }
    }
}
