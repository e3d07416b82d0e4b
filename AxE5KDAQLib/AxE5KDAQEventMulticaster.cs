/*
 * Forwards each _DE5KDAQEvents callback to the owning AxE5KDAQ, wrapping the callback's arguments
 * in an event object and raising it with that control as the sender.
 */
using System.Runtime.InteropServices;

namespace AxE5KDAQLib {
    using E5KDAQLib;

    /// <summary>
    /// COM generates no class interface here, so COM clients see only the implemented event
    /// interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxE5KDAQEventMulticaster : _DE5KDAQEvents {
        private AxE5KDAQ parent;

        public AxE5KDAQEventMulticaster(AxE5KDAQ parent) {
            this.parent = parent;
        }

        public virtual void OnError(short errorCode, string errorMsg) {
            parent.RaiseOnOnError(parent, new _DE5KDAQEvents_OnErrorEvent(errorCode, errorMsg));
        }

        public virtual void OnEventArrived(short eventType) {
            parent.RaiseOnOnEventArrived(parent, new _DE5KDAQEvents_OnEventArrivedEvent(eventType));
        }
    }
}
