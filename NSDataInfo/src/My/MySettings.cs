/*
 * Keeps a single shared settings object for this project, and Default returns that same object to
 * every caller.
 */
namespace NS_DataInfo.My
{
    [global::System.Runtime.CompilerServices.CompilerGenerated]
    [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
    internal sealed partial class MySettings : global::System.Configuration.ApplicationSettingsBase
    {
        /// <summary>
        /// Built once on first use of the class and wrapped by Synchronized, so settings access
        /// through Default is serialized by a lock.
        /// </summary>
        private static MySettings defaultInstance = (MySettings)global::System.Configuration.ApplicationSettingsBase.Synchronized(new MySettings());

        public static MySettings Default
        {
            get { return defaultInstance; }
        }
    }
}
