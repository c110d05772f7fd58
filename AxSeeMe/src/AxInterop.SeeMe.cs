/*
 * Defines a class, hidden from COM, deriving from SeeMe.__RoboMatic and keeping the AxRoboMatic
 * passed to it.
 */
namespace AxSeeMe
{
	using System.Windows.Forms;
	
	
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public class AxRoboMaticEventMulticaster : SeeMe.__RoboMatic {
        
        private AxRoboMatic parent;
        
        public AxRoboMaticEventMulticaster(AxRoboMatic parent) {
            // Stored as given, with no null check.
            this.parent = parent;
        }
    }
}
