/*
 * Exercises Imager, ImageConditioning, ImageSupportInfo, SignatureCapture2 and DocumentCapture
 * against a temporary directory of their own. xUnit builds a new instance for each test. The
 * constructor therefore writes a fresh 40×30 PNG as the picture source and points the environment
 * at this instance's directory, and Dispose deletes that directory afterwards. Tests that need
 * trigger pulls write them with Trigger, then pump the message loop until the capture, direction
 * or guidance events arrive. Expected paths are built under root with Path.Combine and compared
 * against what the components report or write.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace Intermec.DataCollection.Tests
{
    // Imager, image conditioning, capability probe, signature and document capture through the
    // device stand-in (stubs/device): pictures are the bytes of ITC_IMAGER_IMAGE, device paths
    // map into ITC_DEVICE_ROOT, trigger pulls are the lines of ITC_IMAGER_TRIGGER.
    public class ImagerTests : IDisposable
    {
        /// <summary>
        /// A random name under the temp path keeps each test's directory apart from every other's.
        /// </summary>
        readonly string root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        /// <summary>
        /// The exact bytes of the generated PNG; snapshots, raw images and captured files are
        /// compared against it byte for byte.
        /// </summary>
        readonly byte[] image;

        public ImagerTests()
        {
            string path = Path.Combine(root, "device.png");
            Directory.CreateDirectory(root);
            using (Bitmap bitmap = new Bitmap(40, 30))
            {
                bitmap.Save(path, ImageFormat.Png);
            }
            image = File.ReadAllBytes(path);
            Environment.SetEnvironmentVariable("ITC_IMAGER_IMAGE", path);
            Environment.SetEnvironmentVariable("ITC_DEVICE_ROOT", root);
            // Cleared so that a trigger file from an earlier test is not picked up; only tests
            // that call Trigger get trigger lines.
            Environment.SetEnvironmentVariable("ITC_IMAGER_TRIGGER", null);
        }

        public void Dispose()
        {
            // The recursive delete also removes the picture, the trigger file and every file that
            // snapshots and captures wrote.
            Directory.Delete(root, true);
        }

        /// <summary>
        /// Writes the trigger file into root, so Dispose cleans it up along with everything else.
        /// </summary>
        void Trigger(params string[] lines)
        {
            string path = Path.Combine(root, "trigger");
            File.WriteAllLines(path, lines);
            Environment.SetEnvironmentVariable("ITC_IMAGER_TRIGGER", path);
        }

        [Fact]
        public void SnapShot_WritesThePictureAtTheDevicePath()
        {
            using (Imager imager = new Imager())
            {
                // The imager is disposed before the file is read. The backslash path is expected
                // to land at root/pictures/snap.bmp.
                imager.SnapShot(@"\pictures\snap.bmp");
            }
            Assert.Equal(image, File.ReadAllBytes(Path.Combine(root, "pictures", "snap.bmp")));
        }

        [Fact]
        public void Imager_WhoseVideoDoesNotStart_LeavesTheImagerToTheNextClient()
        {
            // Makes video start fail, so the constructor must throw ImagerException. The variable
            // is cleared in finally so that later imagers start normally.
            Environment.SetEnvironmentVariable("ITC_IMAGER_VIDEO_FAILS", "1");
            try
            {
                Assert.Throws<ImagerException>(() => new Imager());
            }
            finally
            {
                Environment.SetEnvironmentVariable("ITC_IMAGER_VIDEO_FAILS", null);
            }
            // After the failed construction, both the capability probe and a new Imager must still
            // succeed.
            Assert.True(new ImageSupportInfo().SupportImage);
            new Imager().Dispose();
        }

        [Fact]
        public void VideoRunning_ShowsAPreviewFrameInThePicture_EachTimeAFormShowsIt()
        {
            // Two rounds, each with a new form and a new imager, check that the preview appears
            // every time and not just the first time.
            for (int i = 0; i < 2; i++)
            {
                using (Form form = new Form())
                {
                    // No using here: the imager becomes a child control, and disposing the form
                    // disposes its controls.
                    Imager imager = new Imager();
                    form.Controls.Add(imager);
                    form.Show();
                    // Video is turned on only after the form is shown. Frames arrive
                    // asynchronously, hence the pump.
                    imager.VideoRunning = true;
                    BarcodeReaderTests.PumpUntil(() => imager.Image != null);
                    Assert.NotNull(imager.Image);
                    // The preview frame keeps the 40×30 size of the source picture.
                    Assert.Equal(new Size(40, 30), imager.Image.Size);
                }
            }
        }

        [Fact]
        public void VideoRunning_ShowsAPreviewFrameInTheCallersPictureBox()
        {
            using (Form form = new Form())
            {
                // The box is added and shown before the imager is created with it, and frames are
                // expected in box.Image.
                PictureBox box = new PictureBox();
                form.Controls.Add(box);
                form.Show();
                using (Imager imager = new Imager(box))
                {
                    imager.VideoRunning = true;
                    BarcodeReaderTests.PumpUntil(() => box.Image != null);
                    Assert.NotNull(box.Image);
                    Assert.Equal(new Size(40, 30), box.Image.Size);
                }
            }
        }

        [Fact]
        public void GetRawImage_ReturnsThePictureBytes()
        {
            byte[] buffer = new byte[65536];
            int size;
            using (Imager imager = new Imager())
            {
                // GetRawImage returns the number of bytes it wrote, so only that prefix of the
                // buffer is compared with the picture.
                size = imager.GetRawImage(buffer, Imager.PictureResolutionSize.Full);
            }
            Assert.Equal(image, buffer.Take(size).ToArray());
        }

        [Fact]
        public void Settings_ReadBack_AndARefusedValueRaisesImagerException()
        {
            using (Imager imager = new Imager())
            {
                imager.LightMode = Imager.ImagerLightModeType.AperturePriority;
                imager.AimerFlashing = Imager.AimerFlashingMode.Auto;
                imager.IlluminationAimerStatus = Imager.IlluminationAimerActivationType.IlluminationOnly;
                imager.Preset = Imager.PresetMode.ReflectiveSurface_1D_2D;
                // Each of the four settings is read back after all four are set, so one setter
                // overwriting another would show up here.
                Assert.Equal(Imager.ImagerLightModeType.AperturePriority, imager.LightMode);
                Assert.Equal(Imager.AimerFlashingMode.Auto, imager.AimerFlashing);
                Assert.Equal(Imager.IlluminationAimerActivationType.IlluminationOnly, imager.IlluminationAimerStatus);
                Assert.Equal(Imager.PresetMode.ReflectiveSurface_1D_2D, imager.Preset);
                // The setter must refuse the cast value 2 and surface that refusal as
                // ImagerException.
                Assert.Throws<ImagerException>(() => imager.IllumFlashing = (Imager.IllumFlashingMode)2);
            }
        }

        [Fact]
        public void ImageConditioning_SettingsRoundTripInTheirOwnBlock()
        {
            using (Imager imager = new Imager())
            {
                // NoiseReduction and Brightness go to ImageConditioning and OutputCompression to
                // SnapShotConditioning. The asserts check that each block keeps its own values, so
                // SnapShotConditioning.NoiseReduction stays 0 and the untouched
                // ContrastEnhancement reads Photo.
                imager.ImageConditioning.NoiseReduction = 5;
                imager.ImageConditioning.Brightness = -20;
                imager.SnapShotConditioning.OutputCompression = ImageConditioning.OutputCompressionValue.Jpeg;
                Assert.Equal(ImageConditioning.ContrastEnhancementValue.Photo, imager.ImageConditioning.ContrastEnhancement);
                Assert.Equal(5, imager.ImageConditioning.NoiseReduction);
                Assert.Equal(-20, imager.ImageConditioning.Brightness);
                Assert.Equal(ImageConditioning.OutputCompressionValue.Jpeg, imager.SnapShotConditioning.OutputCompression);
                Assert.Equal(0, imager.SnapShotConditioning.NoiseReduction);
            }
        }

        [Fact]
        public void ImageSupportInfo_ReportsTheImagersCapabilities()
        {
            ImageSupportInfo info = new ImageSupportInfo();
            Assert.True(info.SupportImage);
            Assert.True(info.SupportSigCap);
            Assert.True(info.SupportDocCap);
            // The version is a floating-point value, so it is compared to six decimal places.
            Assert.Equal(1.1, info.ImageConditioningVersion, 6);
        }

        [Fact]
        public void SignatureCapture2_RaisesDirectionWithTheMovement_AndCaptureWithTheWrittenFile()
        {
            CaptureEventArgs captured = null;
            DirectionEventArgs direction = null;
            using (SignatureCapture2 capture = new SignatureCapture2())
            {
                capture.Capture += (sender, e) => captured = e;
                capture.Direction += (sender, e) => direction = e;
                // Scenario2 is set to Regular and applied before any trigger line is written, and
                // the later capture is expected to report scenario 2.
                capture.Scenario2.Mode = scenario.ModeType.Regular;
                capture.Scenario2.Apply();
                // A direction line comes before the capture line. Pumping only waits for the
                // capture, so the direction event must already have arrived by then.
                Trigger("direction 9", "2");
                BarcodeReaderTests.PumpUntil(() => captured != null);
            }
            Assert.NotNull(direction);
            // The assertion expects exactly MoveUp and MoveRight to be set for this trigger line.
            Assert.Equal(new[] { true, false, false, true, false, false },
                new[] { direction.MoveUp, direction.MoveDown, direction.MoveLeft, direction.MoveRight, direction.MoveForward, direction.MoveBackward });
            Assert.NotNull(captured);
            Assert.Equal(2, captured.Scenario);
            // No Filename was set for scenario 2, and the capture is expected as SigCap.jpg
            // directly under root.
            Assert.Equal(Path.Combine(root, "SigCap.jpg"), captured.Filename);
            Assert.Equal(image, File.ReadAllBytes(captured.Filename));
        }

        [Fact]
        public void SignatureCapture2_CaptionStringNull_DisablesTheCaption()
        {
            using (SignatureCapture2 capture = new SignatureCapture2())
            {
                capture.Scenario1.CaptionPosition = scenario.CaptionPositionType.Disabled;
                // With the caption disabled, null is accepted and read back as null.
                capture.Scenario1.CaptionString = null;
                Assert.Null(capture.Scenario1.CaptionString);
            }
        }

        [Fact]
        public void SignatureCapture2_AfterAHandlerThrows_RaisesCaptureWithTheNextCapturesFileAndScenario()
        {
            List<CaptureEventArgs> captured = new List<CaptureEventArgs>();
            using (SignatureCapture2 capture = new SignatureCapture2())
            {
                capture.Capture += (sender, e) =>
                {
                    captured.Add(e);
                    // The first call throws. The second capture must still be raised, so one
                    // failing handler must not stop later captures.
                    if (captured.Count == 1)
                    {
                        throw new InvalidOperationException("the handler fails once");
                    }
                };
                capture.Scenario1.Mode = scenario.ModeType.Regular;
                capture.Scenario1.Apply();
                capture.Scenario3.Mode = scenario.ModeType.Regular;
                // Filename is given without an extension, and the expected path adds .jpg under
                // root.
                capture.Scenario3.Filename = @"\other";
                capture.Scenario3.Apply();
                Trigger("1", "3");
                // Waits for two calls: one for scenario 1, whose handler throws, and one for
                // scenario 3, which is checked below.
                BarcodeReaderTests.PumpUntil(() => captured.Count == 2);
            }
            Assert.Equal(2, captured.Count);
            Assert.Equal(3, captured[1].Scenario);
            Assert.Equal(Path.Combine(root, "other.jpg"), captured[1].Filename);
        }

        [Fact]
        public void DocumentCapture_RaisesGuidanceWithTheCode_AndCaptureWithThePath_AndRefusesASecondInstance()
        {
            DocumentCaptureEventArgs captured = null;
            GuidanceEventArgs guidance = null;
            using (DocumentCapture capture = new DocumentCapture())
            {
                capture.Capture += (sender, e) => captured = e;
                capture.Guidance += (sender, e) => guidance = e;
                // The location and template are set before the trigger lines are written, and
                // together they determine the captured path checked below.
                capture.CapturedDocumentLocation = @"\docs";
                capture.FileNameTemplate = "page";
                // A second instance while the first is open must throw. Assert.Throws requires the
                // exact type, so this must be a plain Exception, not a subclass.
                Assert.Throws<Exception>(() => new DocumentCapture());
                // A guidance line, then an empty line, which the test expects to end in a capture.
                Trigger("guidance 4", "");
                BarcodeReaderTests.PumpUntil(() => captured != null);
            }
            Assert.NotNull(guidance);
            Assert.Equal(new[] { false, true, false, false },
                new[] { guidance.InternalError, guidance.ImagerFar, guidance.FocusCheckFailure, guidance.ImagerSharp });
            Assert.NotNull(captured);
            // The file name is the template followed by 0 and .jpg, inside the location under
            // root.
            Assert.Equal(Path.Combine(root, "docs", "page0.jpg"), captured.DocCapFile);
            Assert.Equal(image, File.ReadAllBytes(captured.DocCapFile));
        }

        [Fact]
        public void DocumentCapture_DisposedThroughItsInterfaceAndAgain_ClosesOnlyItsOwnImager()
        {
            DocumentCapture first = new DocumentCapture();
            ((IDisposable)first).Dispose();
            using (DocumentCapture second = new DocumentCapture())
            {
                // Disposing first a second time must leave second's imager open, which the refused
                // third instance then confirms.
                first.Dispose();
                Assert.Throws<Exception>(() => new DocumentCapture());
            }
        }
    }
}
