// Strongly typed access to the program's images (Properties/Resources.resx), as the resource
// designer writes it; the namespace is the one the form's code names.
namespace CyviRel.Properties
{
    internal class Resources
    {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (object.ReferenceEquals(resourceMan, null))
                    resourceMan = new global::System.Resources.ResourceManager("CyviRel.Properties.Resources", typeof(Resources).Assembly);
                return resourceMan;
            }
        }

        internal static global::System.Drawing.Bitmap user
        {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("user"); }
        }

        internal static global::System.Drawing.Bitmap woman
        {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("woman"); }
        }

        internal static global::System.Drawing.Bitmap DALRABEX_IMAGE
        {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("DALRABEX_IMAGE"); }
        }
    }
}
