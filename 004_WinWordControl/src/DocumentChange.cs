/*
 * Concrete InputEvent with no members of its own; its constructor passes all six arguments to the
 * base in order.
 */
namespace WinWordControl
{
    class DocumentChange : InputEvent
    {
        public DocumentChange(long startTime, long documentLength, int rangeLength, long cursorPosition,
            string content, string formattedText)
            : base(startTime, documentLength, rangeLength,
        cursorPosition, content, formattedText)
        {
        }
    }
}
