namespace search.Properties
{
    /// <summary>
    /// The images the form's designer takes from the project resources (Properties/Resources.resx,
    /// built as "search.Resources").
    /// </summary>
    internal class Resources
    {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (object.ReferenceEquals(resourceMan, null))
                {
                    resourceMan = new global::System.Resources.ResourceManager("search.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static global::System.Drawing.Bitmap message51
        {
            get { return ((global::System.Drawing.Bitmap)(ResourceManager.GetObject("message51"))); }
        }
    }
}
