/*
 * Holds an error callback's code and message in public fields filled by the constructor.
 */
namespace AxE5KDAQLib {
    public class _DE5KDAQEvents_OnErrorEvent {
        public short errorCode;

        public string errorMsg;

        public _DE5KDAQEvents_OnErrorEvent(short errorCode, string errorMsg) {
            this.errorCode = errorCode;
            this.errorMsg = errorMsg;
        }
    }
}
