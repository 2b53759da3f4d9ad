/*
 * Holds the screen layout choices. These are a Simple or Extended main mode, a touch screen flag,
 * and hide switches for the folder, marketing, CRM and dashboard areas.
 */
namespace DorvaZa.Options
{
	public partial class PBViewSettings
	{
        public enum MainScreenMode_Enum
        {
            Simple,
            Extended
        }
        public MainScreenMode_Enum MainScreenMode { get; set; }
        public bool TouchScreenIsOn { get; set; }
		public bool HideFoldersArea { get; set; }
		/// <summary>
		/// The Hide...Tabs, Hide...Buttons and Hide...Panel strings sit beside the bool switches,
		/// and this class does not define their format.
		/// </summary>
		public string HideFoldersTabs { get; set; }
		public bool HideMarketingToolBar { get; set; }
		public string HideMarketingButtons { get; set; }
		public bool HideCrmToolBar { get; set; }
		public string HideCrmButtons { get; set; }

		public bool DashboardIsClosed { get; set; }
		public bool HideDashboardToolBar { get; set; }
		public string HideDashboardButtons { get; set; }
		public string HideDashboardPanel1Tabs { get; set; }
		public string HideDashboardPanel2Tabs { get; set; }
	}
}
