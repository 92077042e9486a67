/*
 * Holds the six values of one input event: start time, document length, range length, cursor
 * position, plain content and formatted text. The abstract base sets them once in its constructor
 * and exposes them through getter methods, and nothing in the class changes them afterwards;
 * DocumentChange is a subclass that adds nothing.
 */
namespace WinWordControl
{
    public abstract class InputEvent
    {
        private long mStartTime;
        private string mFormattedText;
        private int mRangeLength;
        private long mDocumentLength;
        private long mCursorPosition;
        private string mContent;

        public long StartTime() 
        {
            return mStartTime;
        }

        public string FormattedText() 
        {
            return mFormattedText;
        }

        public int RangeLength() 
        {
            return mRangeLength;
        }

        public long DocumentLength() 
        {
            return mDocumentLength;
        }

        public long CursorPosition() 
        {
            return mCursorPosition;
        }

        public string Content() 
        {
            return mContent;
        }

        /// <summary>
        /// The parameter order differs from the field order: documentLength comes second, and
        /// content comes before formattedText.
        /// </summary>
        public InputEvent(long startTime, long documentLength, int rangeLength, long cursorPosition,
        string content, string formattedText)
        {
            mStartTime = startTime;
            mFormattedText = formattedText;
            mRangeLength = rangeLength;
            mDocumentLength = documentLength;
            mContent = content;
            mCursorPosition = cursorPosition;
        }
    }
}
