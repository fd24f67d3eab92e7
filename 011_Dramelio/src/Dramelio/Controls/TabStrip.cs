/*
 * Turns a ToolStrip into a row of tabs with a panel switcher. A click on a Tab, or its Checked
 * turning true, goes to TabStrip.SelectedTab. That setter unchecks the other tabs, checks the new
 * one and raises SelectedTabChanged. TabPageSwitcher listens to that event and shows only the
 * TabStripPage the selected Tab points to, hiding its other pages. The colour properties forward
 * to the renderer and repaint the strip.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Dramelio.Controls
{
    /// <summary>
    /// A strip of tabs drawn by TSPProffessionalRender; checking a Tab shows its TabStripPage in the
    /// TabPageSwitcher that names this strip.
    /// </summary>
    [ToolboxItem(typeof(TabStripToolboxItem))]
    public class TabStrip : ToolStrip
    {
        /// <summary>
        /// Kept as a field so the colour properties can reach it; the constructor installs it as
        /// Renderer.
        /// </summary>
        private readonly TSPProffessionalRender render = new TSPProffessionalRender();
        private Tab selectedTab;

        public TabStrip()
        {
            Renderer = render;
            GripStyle = ToolStripGripStyle.Hidden;
        }

        public event System.EventHandler SelectedTabChanged;

        public Color StartColor { get { return render.StartColor; } set { render.StartColor = value; Invalidate(); } }
        public Color EndColor { get { return render.EndColor; } set { render.EndColor = value; Invalidate(); } }
        public Color StartHoverColor { get { return render.HoverStartColor; } set { render.HoverStartColor = value; Invalidate(); } }
        public Color EndHoverColor { get { return render.HoverEndColor; } set { render.HoverEndColor = value; Invalidate(); } }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Tab SelectedTab
        {
            get { return selectedTab; }
            set
            {
                // Null and the current tab are ignored, so the selection cannot be cleared here
                // and re-selecting raises no event. This check also ends the re-entry: setting
                // Checked below calls Tab.OnCheckedChanged, then TabChecked, and then this setter
                // again with the same tab.
                if (value == null || value == selectedTab) return;
                // Assigned before any Checked change, so the re-entrant call sees this tab as
                // already selected and returns.
                selectedTab = value;
                foreach (ToolStripItem item in Items)
                    if (item is Tab && item != value) ((Tab)item).Checked = false;
                value.Checked = true;
                if (SelectedTabChanged != null) SelectedTabChanged(this, System.EventArgs.Empty);
            }
        }

        protected override void OnItemClicked(ToolStripItemClickedEventArgs e)
        {
            // Tab turns CheckOnClick off, so a click selects the tab here instead of the button
            // toggling itself.
            if (e.ClickedItem is Tab) SelectedTab = (Tab)e.ClickedItem;
            base.OnItemClicked(e);
        }

        protected override void OnItemAdded(ToolStripItemEventArgs e)
        {
            base.OnItemAdded(e);
            Tab tab = e.Item as Tab;
            // A tab added with Checked already true becomes the selection.
            if (tab != null && tab.Checked) SelectedTab = tab;
        }

        internal void TabChecked(Tab tab)
        {
            // A tab whose Owner is another strip is ignored.
            if (tab.Owner == this) SelectedTab = tab;
        }
    }

    /// <summary>A tab of a TabStrip, showing its TabStripPage when checked.</summary>
    public class Tab : ToolStripButton
    {
        public Tab()
        {
            CheckOnClick = false;
        }

        public TabStripPage TabStripPage { get; set; }

        protected override void OnCheckedChanged(System.EventArgs e)
        {
            base.OnCheckedChanged(e);
            TabStrip strip = Owner as TabStrip;
            if (Checked && strip != null) strip.TabChecked(this);
        }
    }

    /// <summary>One page of a TabPageSwitcher.</summary>
    public class TabStripPage : Panel
    {
    }

    /// <summary>Holds TabStripPages and shows the one whose Tab is selected on its TabStrip.</summary>
    public class TabPageSwitcher : ContainerControl
    {
        private TabStrip tabStrip;
        private TabStripPage selectedPage;

        public TabStrip TabStrip
        {
            get { return tabStrip; }
            set
            {
                // Unhooks the old strip so that only the current one drives the pages.
                if (tabStrip != null) tabStrip.SelectedTabChanged -= StripSelectedTabChanged;
                tabStrip = value;
                if (tabStrip != null)
                {
                    tabStrip.SelectedTabChanged += StripSelectedTabChanged;
                    // Shows the page of the strip's current tab at once, without waiting for the
                    // next change.
                    StripSelectedTabChanged(tabStrip, System.EventArgs.Empty);
                }
            }
        }

        public TabStripPage SelectedTabStripPage
        {
            get { return selectedPage; }
            set
            {
                selectedPage = value;
                foreach (Control page in Controls)
                    if (page is TabStripPage) page.Visible = page == value;
                if (value != null) value.BringToFront();
            }
        }

        private void StripSelectedTabChanged(object sender, System.EventArgs e)
        {
            // A tab with no page leaves the current page showing.
            if (tabStrip.SelectedTab != null && tabStrip.SelectedTab.TabStripPage != null)
                SelectedTabStripPage = tabStrip.SelectedTab.TabStripPage;
        }
    }

    /// <summary>The drop-down arrow button of MDISwitcher, GlobalNavigator and CalculatorBox.</summary>
    public class ComboButton : Button
    {
        public ComboButton()
        {
        }

        public ComboButton(IContainer container)
        {
            // Adding the button to the container means the container disposes it along with
            // itself.
            if (container != null) container.Add(this);
        }
    }
}
