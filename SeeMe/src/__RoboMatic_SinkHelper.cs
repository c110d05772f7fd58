/*
 * Event sink implementing __RoboMatic without a class interface; its public m_dwCookie starts at
 * zero.
 */
namespace SeeMe
{
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class __RoboMatic_SinkHelper : __RoboMatic
    {
        public int m_dwCookie;
        internal __RoboMatic_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
}
