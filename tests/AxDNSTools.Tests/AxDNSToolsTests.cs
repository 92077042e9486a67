/*
 * Checks the two event relays and the engine wrapper's guard without a running engine. Each test
 * builds a wrapper control directly and calls the relay's COM-side methods itself, as the engine
 * would. DictCustomRelayTests attaches handlers that write into the event args, then asserts that
 * the values come back through the ref parameters and that the sender is the control.
 * EngineControlTests does the same for one engine event, and checks that some members called
 * before any COM control is attached throw AxHost.InvalidActiveXStateException.
 */
using System;
using System.Windows.Forms;
using Xunit;

namespace AxDNSTools.Tests
{
    public class DictCustomRelayTests
    {
        private readonly AxDgnDictCustom control = new AxDgnDictCustom();
        private readonly AxDgnDictCustomEventMulticaster relay;
        private object sender;

        public DictCustomRelayTests()
        {
            relay = new AxDgnDictCustomEventMulticaster(control);
        }

        [Fact]
        public void AHandlerClaimsAHotKeyAndACorrectionWithItsReason()
        {
            control.HotKeyHappened += (s, e) => { sender = s; e.handled = true; };
            control.DoCorrection += (s, e) => { e.handledCorrection = true; e.reason = (DNSTools.DgnDictationCorrectionReasonConstants)2; };
            bool handled = false, handledCorrection = false;
            // The reason starts at 1 and the handler sets 2, so a 2 afterwards shows the value
            // travelled back rather than staying as passed.
            var reason = (DNSTools.DgnDictationCorrectionReasonConstants)1;

            relay.HotKeyHappened((DNSTools.DgnHotKeyHappenedConstants)1, ref handled);
            relay.DoCorrection(ref handledCorrection, ref reason);

            Assert.Same(control, sender);
            Assert.True(handled);
            Assert.True(handledCorrection);
            Assert.Equal((DNSTools.DgnDictationCorrectionReasonConstants)2, reason);
        }

        [Fact]
        public void MakeChangesHandsTheEditedRangeAndTextBack()
        {
            control.MakeChanges += (s, e) => { e.start = 4; e.numChars = 3; e.text = "new"; e.selStart = 7; e.selNumChars = 0; };
            // Every input differs from what the handler writes, for example start 0 becomes 4 and
            // text old becomes new. That way each position in the assertion can tell a copied-back
            // value from an untouched one.
            int start = 0, numChars = 5, selStart = 5, selNumChars = 2;
            string text = "old";

            relay.MakeChanges(ref start, ref numChars, ref text, ref selStart, ref selNumChars);

            Assert.Equal(new object[] { 4, 3, "new", 7, 0 }, new object[] { start, numChars, text, selStart, selNumChars });
        }

        [Fact]
        public void GetChangesHandsAllEightValuesBack()
        {
            control.GetChanges += (s, e) =>
            {
                e.haveChanges = true; e.start = 1; e.numChars = 2; e.text = "ab";
                e.selStart = 3; e.selNumChars = 4; e.visibleStart = 5; e.visibleNumChars = 6;
            };
            bool haveChanges = false;
            int start = 0, numChars = 0, selStart = 0, selNumChars = 0, visibleStart = 0, visibleNumChars = 0;
            string text = "";

            relay.GetChanges(ref haveChanges, ref start, ref numChars, ref text, ref selStart, ref selNumChars, ref visibleStart, ref visibleNumChars);

            Assert.Equal(new object[] { true, 1, 2, "ab", 3, 4, 5, 6 },
                new object[] { haveChanges, start, numChars, text, selStart, selNumChars, visibleStart, visibleNumChars });
        }
    }

    public class EngineControlTests
    {
        private readonly AxDgnEngineControl control = new AxDgnEngineControl();

        [Fact]
        public void AnEngineEventReachesItsDotNetEventWithTheControlAsSender()
        {
            object sender = null;
            // handled becomes true only when the command number arrived as 7, so the assertion
            // covers both the argument going in and the answer coming out.
            control.DragonBarCommandTriggered += (s, e) => { sender = s; e.handled = e.command == 7; };
            bool handled = false;

            new AxDgnEngineControlEventMulticaster(control).DragonBarCommandTriggered(7, ref handled);

            Assert.Same(control, sender);
            Assert.True(handled);
        }

        [Fact]
        public void EveryMemberRefusesACallBeforeTheControlIsAttached()
        {
            // The control was never created or sited, so no COM object stands behind it. The first
            // assertion also expects the exception's text to name the property that was read.
            Assert.Contains("Speaker", Assert.Throws<AxHost.InvalidActiveXStateException>(() => control.Speaker).ToString());
            Assert.Throws<AxHost.InvalidActiveXStateException>(() => control.Topic = "letters");
            Assert.Throws<AxHost.InvalidActiveXStateException>(() => control.SpeakerSave());
            Assert.Throws<AxHost.InvalidActiveXStateException>(() => new AxDgnDictExtraction().CloseSnapshot());
        }
    }
}
