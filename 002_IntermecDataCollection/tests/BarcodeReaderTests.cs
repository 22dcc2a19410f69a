/*
 * Drives BarcodeReader end to end. Each test writes the barcodes it wants scanned to a temporary
 * file and names that file in ITC_SCAN_INPUT. It then reads either synchronously with Read or
 * asynchronously with ThreadedRead and CancelRead. Asynchronous results come back as events on the
 * creating thread, so those tests pump the message loop with PumpUntil until a condition holds or
 * a deadline passes. Every test disposes its reader in a finally block, even when an assertion
 * fails, so that later tests can still open one.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace Intermec.DataCollection.Tests
{
    // Scans through the device stand-in (stubs/device): barcodes are the lines of ITC_SCAN_INPUT.
    public class BarcodeReaderTests
    {
        /// <summary>
        /// Each call makes a new temporary file. The environment variable is process-wide, so it
        /// replaces whatever scan source an earlier test left behind. Calling it with no lines
        /// gives an empty file, which is how the timeout test gets nothing to scan.
        /// </summary>
        static void ScanInput(params string[] lines)
        {
            string path = Path.GetTempFileName();
            File.WriteAllLines(path, lines);
            Environment.SetEnvironmentVariable("ITC_SCAN_INPUT", path);
        }

        // The events reach the thread that made the reader (or imager) through its message queue. The readers are
        // disposed as the program does it (BarcodeReader.Dispose), which lets the next one open.
        internal static void PumpUntil(Func<bool> done)
        {
            // The ten-second deadline bounds every wait, so an event that never comes ends the
            // loop and the test fails on its assertions instead of hanging.
            DateTime until = DateTime.Now.AddSeconds(10);
            while (!done() && DateTime.Now < until)
            {
                // DoEvents dispatches queued window messages so pending reader events can run
                // here; the short sleep keeps the loop from spinning at full speed.
                Application.DoEvents();
                Thread.Sleep(10);
            }
        }

        [Fact]
        public void Read_ReturnsScannedTextAndSymbology()
        {
            ScanInput("4006381333931");
            BarcodeReader reader = new BarcodeReader();
            try
            {
                reader.Read();
                Assert.Equal("4006381333931", reader.DataBufferToString());
                // BCSymbology is a uint, so the constant is cast for Assert.Equal to compare
                // values of the same type.
                Assert.Equal((uint)BarcodeReader.BARCODE_SYMBOLOGY_UPC, reader.BCSymbology);
            }
            finally
            {
                reader.Dispose();
            }
        }

        // A reader disposed as a component (using block, container) lets the next one open as well.
        [Fact]
        public void Read_AfterAReaderDisposedThroughIDisposable()
        {
            ScanInput("4006381333931");
            // The empty using block opens and disposes a reader only through IDisposable before
            // the second reader is created.
            using (new BarcodeReader())
            {
            }
            BarcodeReader reader = new BarcodeReader();
            try
            {
                reader.Read();
                Assert.Equal("4006381333931", reader.DataBufferToString());
            }
            finally
            {
                reader.Dispose();
            }
        }

        [Fact]
        public void Read_WithNoBarcode_ThrowsTimeout()
        {
            ScanInput();
            BarcodeReader reader = new BarcodeReader();
            try
            {
                Stopwatch watch = Stopwatch.StartNew();
                // With an empty scan file nothing arrives. Read(300) must therefore throw after at
                // least 300 ms, matching the stopwatch check, and with exactly this message.
                BarcodeReaderException e = Assert.Throws<BarcodeReaderException>(() => reader.Read(300));
                Assert.True(watch.ElapsedMilliseconds >= 300);
                Assert.Equal("Timeout for Barcode Reader", e.Message);
            }
            finally
            {
                reader.Dispose();
            }
        }

        [Fact]
        public void ThreadedRead_RaisesBarcodeReadPerLineInOrder()
        {
            ScanInput("A-1", "B-2", "C-3");
            List<string> read = new List<string>();
            // Captured so the handler can check that every BarcodeRead runs on the test thread and
            // not on a worker.
            int thread = Thread.CurrentThread.ManagedThreadId;
            BarcodeReader reader = new BarcodeReader();
            try
            {
                reader.BarcodeRead += (sender, e) =>
                {
                    Assert.Equal(thread, Thread.CurrentThread.ManagedThreadId);
                    read.Add(e.strDataBuffer);
                };
                // ThreadedRead(true) starts reading in the background. The three lines must arrive
                // as three events, in file order.
                reader.ThreadedRead(true);
                PumpUntil(() => read.Count >= 3);
            }
            finally
            {
                reader.Dispose();
            }
            Assert.Equal(new[] { "A-1", "B-2", "C-3" }, read);
        }

        // The stand-in's barcodes are UPC/EAN (ITC_SCAN_SYMBOLOGY unset).
        [Theory]
        [InlineData(BarcodeReader.BARCODE_SYMBOLOGY_UPC_MASK | BarcodeReader.BARCODE_SYMBOLOGY_CODE128_MASK, 2)]
        [InlineData(BarcodeReader.BARCODE_SYMBOLOGY_CODE128_MASK, 0)]
        public void ThreadedRead_RaisesBarcodeReadOnlyForTheSymbologiesOfTheMask(int mask, int events)
        {
            // Both barcodes are UPC/EAN. A mask containing the UPC bit therefore lets both through
            // (2 events), and a Code 128-only mask lets none through (0).
            ScanInput("4006381333931", "5012345678900");
            int read = 0;
            DateTime until = DateTime.Now.AddSeconds(1);
            BarcodeReader reader = new BarcodeReader();
            try
            {
                reader.SymbologyMask = mask;
                reader.BarcodeRead += (sender, e) => read++;
                reader.ThreadedRead(true);
                // Pumps for the full second instead of stopping at a count, because the zero-event
                // case has no count to wait for.
                PumpUntil(() => DateTime.Now > until);
            }
            finally
            {
                reader.Dispose();
            }
            Assert.Equal(events, read);
        }

        [Fact]
        public void CancelRead_RaisesBarcodeReadCanceledOnceWithTheDiscardedMessages()
        {
            ScanInput("A-1", "B-2");
            List<BarcodeReadCancelEventArgs> canceled = new List<BarcodeReadCancelEventArgs>();
            DateTime until = DateTime.Now.AddSeconds(1);
            BarcodeReader reader = new BarcodeReader();
            try
            {
                reader.BarcodeReadCanceled += (sender, e) => canceled.Add(e);
                // Two lines are queued and unread. Cancelling should raise BarcodeReadCanceled
                // once and report both as discarded.
                reader.CancelRead(true);
                // Waits out the whole second so that a second, unexpected cancel event would also
                // be caught by Assert.Single.
                PumpUntil(() => DateTime.Now > until);
            }
            finally
            {
                reader.Dispose();
            }
            Assert.Single(canceled);
            Assert.Equal(2, canceled[0].TotalDiscardedMessages);
        }
    }
}
