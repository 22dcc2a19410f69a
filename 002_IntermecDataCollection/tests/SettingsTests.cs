/*
 * Writes symbology, symbology-option and virtual-wedge settings and checks that each getter
 * returns the value just set. It also checks that an out-of-range Code93 length throws and leaves
 * the previous value in place.
 */
using Xunit;

namespace Intermec.DataCollection.Tests
{
    // Settings kept by the device stand-in (stubs/device) for their getters.
    public class SettingsTests
    {
        [Fact]
        public void Symbology_SettingReadsBack_AndOutOfRangeIsRejected()
        {
            CSymbology symbology = new CSymbology();
            // Exceptions are switched on so the out-of-range assignment below throws; the finally
            // block switches them off even if an assertion fails.
            symbology.EnableSymbologyExceptions(true);
            try
            {
                symbology.Code93.length1 = 12;
                symbology.UPCEan.UPCAXmitAsEan13 = true;
                Assert.Equal(12, symbology.Code93.length1);
                Assert.True(symbology.UPCEan.UPCAXmitAsEan13);
                // EanUPC is checked on its own setter rather than assumed from the UPCEan result
                // above.
                symbology.EanUPC.UPCAXmitAsEan13 = false;
                Assert.False(symbology.EanUPC.UPCAXmitAsEan13);
                SymbologyException e = Assert.Throws<SymbologyException>(() => symbology.Code93.length1 = 300);
                Assert.Equal("Exception, allow value 0 - 255", e.Message);
                Assert.Equal(12, symbology.Code93.length1);
            }
            finally
            {
                symbology.EnableSymbologyExceptions(false);
            }
        }

        [Fact]
        public void SymbologyOptions_PreambleAndPostambleReadBack()
        {
            SymbologyOptions options = new SymbologyOptions();
            options.Preamble = "<S&";
            options.Postamble = ">E";
            Assert.Equal("<S&", options.Preamble);
            Assert.Equal(">E", options.Postamble);
        }

        [Fact]
        public void VirtualWedge_SettingsReadBack()
        {
            VirtualWedge wedge = new VirtualWedge();
            wedge.Enabled = true;
            Assert.True(wedge.Enabled);
            wedge.Enabled = false;
            Assert.False(wedge.Enabled);
            wedge.DataGrid = "CP~0~1~2";
            wedge.Preamble = "[";
            // The trailing carriage return must survive the round trip unchanged.
            wedge.Postamble = "]\r";
            Assert.Equal("CP~0~1~2", wedge.DataGrid);
            Assert.Equal("[", wedge.Preamble);
            Assert.Equal("]\r", wedge.Postamble);
        }
    }
}
