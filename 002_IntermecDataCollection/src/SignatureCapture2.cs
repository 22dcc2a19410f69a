/*
 * Wraps a native imager library's signature-capture feature as a component that raises .NET events
 * for captured images and for movement hints. The constructor opens the imager, reads its feature
 * version, creates four scenario objects, starts the native capture thread and then starts a
 * background thread that polls the library for messages. That reader thread builds
 * CaptureEventArgs or DirectionEventArgs and runs each event on the thread that created the
 * component, through a hidden Windows Forms control. Negative result codes become a
 * SignatureCaptureException when they are assigned to the hResult property. When the imager was
 * opened, Dispose disables the remaining scenarios, stops the native thread and closes the imager.
 */
namespace Intermec.DataCollection
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Text;
    using System.Windows.Forms;

    /// <summary>
    /// Imager Signature CaptureClass
    /// </summary>
    public class SignatureCapture2 : System.ComponentModel.Component
    {
        #region Constants

        private const int SUCCESS = 0x0;
        /// <summary>
        /// Standard HRESULT for access denied; ITCIMAGER_Open returns it when another instance
        /// already holds the imager, and the constructor compares it after an unchecked cast to
        /// int, where it is negative.
        /// </summary>
        private const uint E_ACCESSDENIED = 0x80070005;
        private const uint E_ITCADC_DISABLED_BY_DEVICE_MENAGEMENT = 0xC1600013;
        /// <summary>
        /// Negative codes returned by StartSigCap2Thread_Dispatch; the hResult setter maps both to
        /// messages, so assigning either one throws.
        /// </summary>
        private const int UNABLE_TO_START_SIGCAP_THREAD = -14;
        private const int ONLY_ONE_SIGCAP_CLIENT_ALLOWED = -15;
        #endregion

        #region Constructor/Destructor

        /// <summary>
        /// Finalizes an instance of the Imager class.
        /// </summary>
        ~SignatureCapture2()
        {
            // A non-zero handle means the native capture thread was started, so cleanup still runs
            // if the caller never called Dispose.
            if (this._InstanceHandle != 0)
            {
                this.Dispose();
            }
        }

        /// <summary>
        /// Share the Image dll and Force things done before garbage collection
        /// </summary>
        public void Dispose()
        {
            this.Dispose(true);
            // Cleared after the cleanup so that a second Dispose call skips the native shutdown in
            // Dispose(bool).
            this.ImageOpenSuccess = false;
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Close the Figure instance maintained by the Image dll.
        /// </summary>
        /// <param name="disposing">disposing has been executed yet</param>
        protected override void Dispose(bool disposing)
        {
            // Native cleanup runs only on an explicit dispose of an instance whose imager opened;
            // otherwise only the handle is left as it is and the base component is disposed.
            if (disposing && this.ImageOpenSuccess)
            {
                if (this._InstanceHandle != 0)
                {
                    if (this.Scenario1 != null)
                    {
                        // Each scenario is switched to Disabled and applied before it is released,
                        // and is flagged so it knows its mode was already reset before exit.
                        this.Scenario1.Mode = scenario.ModeType.Disabled;
                        this.Scenario1.Apply();
                        this.Scenario1.ModeTypeUpdatedBeforeExit = true;
                        this.Scenario1 = null;
                    }

                    if (this.Scenario2 != null)
                    {
                        this.Scenario2.Mode = scenario.ModeType.Disabled;
                        this.Scenario2.Apply();
                        this.Scenario2.ModeTypeUpdatedBeforeExit = true;
                        this.Scenario2 = null;
                    }

                    if (this.Scenario3 != null)
                    {
                        this.Scenario3.Mode = scenario.ModeType.Disabled;
                        this.Scenario3.Apply();
                        this.Scenario3.ModeTypeUpdatedBeforeExit = true;
                        this.Scenario3 = null;
                    }

                    if (this.Scenario4 != null)
                    {
                        this.Scenario4.Mode = scenario.ModeType.Disabled;
                        this.Scenario4.Apply();
                        this.Scenario4.ModeTypeUpdatedBeforeExit = true;
                        this.Scenario4 = null;
                    }

                    // The scenarios are disabled before the native capture thread is stopped, and
                    // the thread is stopped before the imager is closed.
                    StopSigCap2Thread();

                    // With a library that lacks ITCIMAGER_Open, nothing was opened, so Close is
                    // not called.
                    if (!this.bPre30dll)
                    {
                        ITCIMAGER_Close();
                    }
                }

                // Zeroing the handle keeps the finalizer from disposing a second time.
                this._InstanceHandle = 0;
            }

            base.Dispose(disposing);
        }
        #endregion

        public SignatureCapture2()
        {
            // CreateControl gives the control a window handle on the constructing thread, so the
            // reader thread's Invoke calls run on that thread.
            this.FormsCtrl = new System.Windows.Forms.Control();
            this.FormsCtrl.CreateControl();
            int lResult = 0;
            int lHandle = 0;
            this._InstanceHandle = 0;

            try
            {
                // The open result picks the outcome: 0 sets ImageOpenSuccess, while each failure
                // code is assigned to hResult, which throws a SignatureCaptureException from the
                // constructor.
                lResult = ITCIMAGER_Open();

                if (SUCCESS == lResult)
                {
                    this.ImageOpenSuccess = true;
                }
                else if (unchecked((int)E_ACCESSDENIED) == lResult)
                {
                    this.hResult = SignatureCapture.ITCIMAGER_INSTANCE_ALREADY_RUNNING;
                }
                else if (unchecked((int)E_ITCADC_DISABLED_BY_DEVICE_MENAGEMENT) == lResult)
                {
                    this.hResult = SignatureCapture.IMAGER_DISABLED_BY_POLICY;
                }
                else
                {
                    this.hResult = SignatureCapture.ITCIMAGER_OPEN_ERROR;
                }
            }
            catch (MissingMethodException ex)
            {
                ex.ToString();
                // A library without ITCIMAGER_Open is treated as the older kind; construction
                // continues with ImageOpenSuccess left false.
                this.bPre30dll = true;
            }

            try
            {
                // Any failure to read the version, including a missing entry point, leaves
                // iFeatureVersion at 0.0.
                ITCImagerVersion(ref this.iFeatureVersion);
            }
            catch
            {
                this.iFeatureVersion = 0.0;
            }

            //// Initial instance of each enumberated scenarios
            this.Scenario1 = new scenario(0);
            this.Scenario2 = new scenario(1);
            this.Scenario3 = new scenario(2);
            this.Scenario4 = new scenario(3);

            int iResult;
            bool started = false;

            try
            {
                // The native call returns the instance handle through lHandle; that handle is used
                // later to poll messages.
                iResult = StartSigCap2Thread_Dispatch(IntPtr.Zero, ref lHandle);
                // Both known codes throw through the hResult setter, and any other non-zero code
                // throws a generic exception, so started is set only on success.
                if (iResult == UNABLE_TO_START_SIGCAP_THREAD)
                {
                    this.hResult = UNABLE_TO_START_SIGCAP_THREAD;
                }
                else if (iResult == ONLY_ONE_SIGCAP_CLIENT_ALLOWED)
                {
                    this.hResult = ONLY_ONE_SIGCAP_CLIENT_ALLOWED;
                }
                else if (iResult != SUCCESS)
                {
                    throw new Exception("Failed on signature capture.");
                }
                started = true;
            }
            catch (MissingMethodException ex)
            {
                ex.Message.ToString();
                // A missing entry point is reported as a plain Exception; the finally block still
                // closes the imager first.
                throw new Exception("The StartSigCap2Thread_Dispatch does not exist. Need update itcimager.dll");
            }
            finally
            {
                // the imager opened above is closed again when signature capture does not start
                if (!started && this.ImageOpenSuccess)
                {
                    ITCIMAGER_Close();
                    this.ImageOpenSuccess = false;
                }
            }

            // The handle is stored only after a successful start, because the reader thread passes
            // it to every ITCIMAGER_GetMessage call.
            this._InstanceHandle = lHandle;
            System.Threading.Thread ThreadReadSigCap2Data = new System.Threading.Thread(new System.Threading.ThreadStart(this.ReadSigCap2Data));
            // As a background thread, the reader does not keep the process alive when the
            // application exits.
            ThreadReadSigCap2Data.IsBackground = true;
            ThreadReadSigCap2Data.Start();
        }

        #region Events
        /// <summary>
        /// This event triggers when the captured image is available.
        /// </summary>
        public event Sigcap2CaptureEventHandler Capture;

        /// <summary>
        /// This event triggers when the direction indicator informaiton is available
        /// </summary>
        public event Sigcap2DirectionEventHandler Direction;
        #endregion

        #region Properties

        /// <summary>
        /// Gets or sets the last Result maintained by this wrapper.
        /// </summary>
        protected int hResult
        {
            // Returns the last stored code, which is only ever zero or positive, because negative
            // codes throw before the caller could read them.
            get
            {
                return this._lasthResult;
            }

            set
            {
                this._lasthResult = value;

                // Non-negative values are stored silently; any negative value picks a message and
                // throws, so assigning hResult is how this class reports errors.
                if (this._lasthResult < 0)
                {
                    switch (this._lasthResult)
                    {
                        case SignatureCapture.ITCIMAGER_INSTANCE_ALREADY_RUNNING:
                            this.message = "A Imager instance is already running. Please close that instance.";
                            break;

                        case SignatureCapture.IMAGER_DISABLED_BY_POLICY:
                            this.message = "Imager is disabled by policy.";
                            break;

                        case SignatureCapture.ITCIMAGER_OPEN_ERROR:
                            this.message = "Can not open Imager";
                            break;

                        case SignatureCapture.IMAGER_CONTROL_OPEN_ERROR:
                            this.message = "Unable to open Imager control";
                            break;

                        case SignatureCapture.IMAGER_OUT_OF_MEMORY:
                            this.message = "Not enough memory for ram transport buffer";
                            break;

                        case SignatureCapture.IMAGE_BUFFER_INIT_ERROR:
                            this.message = "Not enough memory for Image buffer";
                            break;

                        case SignatureCapture.IMAGER_THREAD_INIT_ERROR:
                            this.message = "Unable to start image thread";
                            break;
                        case UNABLE_TO_START_SIGCAP_THREAD:
                            this.message = "Unable to start signature capture thread";
                            break;
                        case ONLY_ONE_SIGCAP_CLIENT_ALLOWED:
                            this.message = "Only one Signature capture client allowed";
                            break;
                        case SignatureCapture.IMAGE_INVALID_INPUT:
                            this.message = "Invalid input value";
                            break;
                        default:
                            // Unknown codes are shown in hexadecimal; for example -20 gives
                            // "FFFFFFEC".
                            this.message = "Exception in Signature Capture COM wrapper hResult " + this._lasthResult.ToString("X");
                            break;
                    }

                    // The exception carries both the numeric code and the chosen message.
                    throw new Intermec.DataCollection.SignatureCaptureException(this._lasthResult, this.message);
                }
            }
        }
        #endregion

        #region DllImport
        [DllImport("ITCImager.DLL")]
        internal static extern int StartSigCap2Thread_Dispatch(IntPtr hWnd, ref int retHandle);

        [DllImport("ITCImager.DLL")]
        internal static extern void StopSigCap2Thread();

        [DllImport("ITCImager.DLL")]
        internal static extern int ITCIMAGER_Open();

        [DllImport("ITCImager.DLL")]
        internal static extern int ITCIMAGER_Close();

        [DllImport("ITCImager.DLL")]
        internal static extern void GetScenarioFileParameters(int scenario, StringBuilder GeneratedFilename);

        [DllImport("ITCImager.DLL")]
        internal static extern void ITCImagerVersion(ref double fVersion);

        /// <summary>
        /// Blocks until a message is available or fails; fills the message type and two data words,
        /// of which only the second is used here.
        /// </summary>
        [DllImport("ITCImager.DLL")]
        internal static extern int ITCIMAGER_GetMessage(int pHandle, ref int iMsgType, ref int iMsgData1, ref int iMsgData2);

        /// <summary>
        /// Both config calls take a command buffer whose first byte is the call type and whose
        /// second byte is the parameter group.
        /// </summary>
        [DllImport("ITCImager.DLL")]
        internal static extern bool SetConfigInfo(byte[] commandBuff, int commandSize);

        [DllImport("ITCImager.DLL")]
        internal static extern bool GetConfigInfo(byte[] commandBuff, int commandSize, byte[] retBuffer, ref int retBufferSize);

        #endregion

        #region Private/internal Methods

        /// <summary>
        /// Runs on the background thread for the life of the instance and turns native messages
        /// into events.
        /// </summary>
        private void ReadSigCap2Data()
        {
            int msgType = 0;
            int wParam = 0;
            int lParam = 0;
            int lResult = 0;

            while (true)
            {
                lResult = ITCIMAGER_GetMessage(this._InstanceHandle, ref msgType, ref wParam, ref lParam);

                // Any non-zero result ends the loop and the thread, for example after the native
                // thread is stopped.
                if (lResult != SUCCESS)
                {
                    return;
                }

                switch ((SignatureCapture.MessageCodeType)msgType)
                {
                    case SignatureCapture.MessageCodeType.SIGCAP_EVENT_TOGGLE:
                        // With no subscriber, the message is consumed and dropped.
                        if (this.Capture != null)
                        {
                            StringBuilder GeneratedFilename = new System.Text.StringBuilder(128);
                            // lParam is the zero-based scenario index; the native call writes the
                            // generated file name into a buffer with a capacity of 128 characters.
                            GetScenarioFileParameters(lParam, GeneratedFilename);
                            // scArgs is created only when empty, so arguments still pending from
                            // an earlier message are reused instead of replaced.
                            if (this.scArgs == null)
                            {
                                // The scenario is reported one-based: lParam 2 becomes Scenario 3.
                                this.scArgs = new CaptureEventArgs(GeneratedFilename.ToString(), lParam + 1);
                            }

                            try
                            {
                                // Invoke is synchronous, so the reader waits until CaptureInfo has
                                // run on the control's thread before it polls again.
                                this.FormsCtrl.Invoke(new System.EventHandler(this.CaptureInfo));
                            }
                            catch (Exception e)
                            {
                                e.Message.ToString();
                                // On failure the pending arguments are dropped, so the next toggle
                                // message builds new ones.
                                this.scArgs = null;
                            }
                        }

                        break;
                    case SignatureCapture.MessageCodeType.SIGCAP_EVENT_DIRECTION:
                        if (this.Direction != null)
                        {
                            if (this.DirectionArgs == null)
                            {
                                // lParam here is the movement bit mask decoded by
                                // DirectionEventArgs.
                                this.DirectionArgs = new DirectionEventArgs(lParam);
                            }

                            try
                            {
                                this.FormsCtrl.Invoke(new System.EventHandler(this.DirectionInfo));
                            }
                            catch (Exception e)
                            {
                                e.Message.ToString();
                                this.DirectionArgs = null;
                            }
                        }

                        break;
                }
            }
        }

        /// <summary>
        /// Runs on the control's thread; it raises Capture with the pending arguments and then
        /// clears them, so the next message creates fresh arguments.
        /// </summary>
        private void CaptureInfo(object mySender, System.EventArgs myArgs)
        {
            this.Capture(this, this.scArgs);
            this.scArgs = null;
        }

        /// <summary>
        /// Same pattern as CaptureInfo, for the Direction event and its pending arguments.
        /// </summary>
        private void DirectionInfo(object mySender, System.EventArgs myArgs)
        {
            this.Direction(this, this.DirectionArgs);
            this.DirectionArgs = null;
        }
        #endregion

        #region Public Methods

        /// <summary>
        /// Get Light Goal value for all scenarios.
        /// </summary>
        public int LightGoal
        {
            get
            {
                // Both accessors throw NullReferenceException when the imager did not open.
                if (!this.ImageOpenSuccess)
                {
                    throw new System.NullReferenceException();
                }

                // Two-byte query: call type group parameters, then group light parameters.
                byte[] commandBuf = new byte[2] { (byte)SignatureCapture.CallTypes.SC_GROUP_PARAMETERS, (byte)SignatureCapture.ParameterGroupTypes.SC_LIGHT_PARAMETERS };
                int retSize = 0;
                byte[] ret = new byte[200];

                if (GetConfigInfo(commandBuf, 2, ret, ref retSize))
                {
                    // The goal value is read from the third byte of the reply; the returned size
                    // is not used.
                    this.lightGoalValue = (int)ret[2];
                }
                else
                {
                    throw new Exception("Failed on getting Light Goal value");
                }

                return this.lightGoalValue;
            }

            set
            {
                if (!this.ImageOpenSuccess)
                {
                    throw new System.NullReferenceException();
                }

                // The goal is sent as one byte, so only 0 to 255 are accepted; 300, for example,
                // throws "Invalid light goal value".
                if (value >= 0 && value < 256)
                {
                    const int commandSize = 3;
                    // Three-byte command: call type, parameter group, then the new goal value.
                    byte[] commandBuf = new byte[commandSize] { (byte)SignatureCapture.CallTypes.SC_GROUP_PARAMETERS, (byte)SignatureCapture.ParameterGroupTypes.SC_LIGHT_PARAMETERS, (byte)value };
                    try
                    {
                        if (!SetConfigInfo(commandBuf, commandSize))
                        {
                            throw new Exception("Failed on set Light Goal");
                        }
                    }
                    catch (MissingMethodException ex)
                    {
                        ex.Message.ToString();
                        throw new Exception("Cannot find SetConfigInfo. Update itcimager.dll");
                    }
                }
                else
                {
                    throw new Exception("Invalid light goal value");
                }
            }
        }
        #endregion Public Methods
        #region Member Variables

        /// <summary>
        /// Instance of Scenario1
        /// </summary>
        public scenario Scenario1;

        /// <summary>
        /// Instance of Scenario2
        /// </summary>
        public scenario Scenario2;

        /// <summary>
        /// Instance of Scenario3
        /// </summary>
        public scenario Scenario3;

        /// <summary>
        /// Instance of Scenario4
        /// </summary>
        public scenario Scenario4;

        /// <summary>
        /// Set when ITCIMAGER_Open is missing from the library; Dispose then skips ITCIMAGER_Close.
        /// </summary>
        private bool bPre30dll;
        /// <summary>
        /// Native instance handle from StartSigCap2Thread_Dispatch; zero means not started or
        /// already disposed.
        /// </summary>
        private int _InstanceHandle;

        /// <summary>
        /// Forms control used to invoke the event handlers.
        /// </summary>
        internal Control FormsCtrl;// to Invoke the event handler.
        /// <summary>
        /// Backing value for hResult; message holds the text chosen for the last negative code.
        /// </summary>
        private int _lasthResult;
        private string message;

        /// <summary>
        /// Feature version returned by ITCIMAGER.
        /// </summary>
        public double iFeatureVersion;

        /// <summary>
        /// Flag to check if the open is successful.
        /// </summary>
        private bool ImageOpenSuccess;

        /// <summary>
        /// Pending event arguments shared between the reader thread, which creates them, and the
        /// handlers on the control's thread, which clear them after raising the events.
        /// </summary>
        CaptureEventArgs scArgs;
        DirectionEventArgs DirectionArgs;
        /// <summary>
        /// Holds the goal from the last successful read; the setter does not update it.
        /// </summary>
        private int lightGoalValue;
        #endregion
    }

    #region Classes

    /// <summary>
    /// Result codes, messages and command bytes of the imager's signature capture.
    /// </summary>
    internal static class SignatureCapture
    {
        /// <summary>
        /// Negative library result codes; the hResult setter turns each one into a message and an
        /// exception.
        /// </summary>
        internal const int ITCIMAGER_INSTANCE_ALREADY_RUNNING = -4;
        internal const int IMAGER_DISABLED_BY_POLICY = -5;
        internal const int ITCIMAGER_OPEN_ERROR = -6;
        internal const int IMAGER_CONTROL_OPEN_ERROR = -7;
        internal const int IMAGER_OUT_OF_MEMORY = -8;
        internal const int IMAGE_BUFFER_INIT_ERROR = -9;
        internal const int IMAGER_THREAD_INIT_ERROR = -10;
        internal const int IMAGE_INVALID_INPUT = -11;

        /// <summary>
        /// Message types returned in msgType by ITCIMAGER_GetMessage, which select the event to
        /// raise.
        /// </summary>
        internal enum MessageCodeType { SIGCAP_EVENT_TOGGLE = 1, SIGCAP_EVENT_DIRECTION = 2 }

        /// <summary>
        /// First and second bytes of the GetConfigInfo and SetConfigInfo command buffers.
        /// </summary>
        internal enum CallTypes { SC_GROUP_PARAMETERS = 1 }

        internal enum ParameterGroupTypes { SC_LIGHT_PARAMETERS = 1 }

        /// <summary>
        /// Each movement is a distinct bit, so several can be combined in the one int passed to
        /// DirectionEventArgs.
        /// </summary>
        internal enum Symbol_Decoder_Return_Movement_Types
        {
            SC_MOVEUP = 0x01, SC_MOVEDOWN = 0x02, SC_MOVELEFT = 0x04,
            SC_MOVERIGHT = 0x08, SC_MOVEFORWARD = 0x10, SC_MOVEBACKWARD = 0x20
        }
    }

    /// <summary>
    /// This class encapsulates the Data and status of the
    /// captured object event
    /// </summary>
    public class CaptureEventArgs : System.EventArgs
    {
        /// <summary>
        /// Save copy of filename captured if SCCaptureFilename = SCGENERATEDFIILENAME else will contain subfolder used.
        /// </summary>
        public string Filename;

        /// <summary>
        /// Scenario of the captured image.  Range 1 - 4
        /// </summary>
        public int Scenario;

        /// <summary>
        /// Label Data that is constructed by the framework
        /// </summary>
        public byte[] LabelData;

        /// <summary>
        /// Label Data that is constructed by the framework
        /// </summary>
        public int LabelDataSize;

        /// <summary>
        /// Converted label data in string format.
        /// </summary>
        public string strDataBuffer;

        /// <summary>
        /// Initializes a new instance of the CaptureEventArgs class.
        /// </summary>
        /// <param name="iFilename">Name of the file representing the image captured</param>
        /// <param name="iscenario">Scenario the image was captured on</param>
        public CaptureEventArgs(string iFilename, int iscenario)
        {
            // The label data fields start empty: null buffer, zero size and an empty string.
            this.Filename = iFilename;
            this.Scenario = iscenario;
            this.LabelData = null;
            this.LabelDataSize = 0;
            this.strDataBuffer = "";
        }

        /// <summary>
        /// Finalizes an instance of the CaptureEventArgs class.
        /// </summary>
        ~CaptureEventArgs()
        {
        }
    }

    /// <summary>
    /// This class encapsulates the Data and status of the
    /// direction move event
    /// </summary>
    public class DirectionEventArgs : System.EventArgs
    {
        /// <summary>
        /// True if MOVEUP indicator, false otherwise.
        /// </summary>
        public bool MoveUp;

        /// <summary>
        /// True if MOVEDOWN indicator, false otherwise.
        /// </summary>
        public bool MoveDown;

        /// <summary>
        /// True if MOVELEFT indicator, false otherwise.
        /// </summary>
        public bool MoveLeft;

        /// <summary>
        /// True if MOVERIGHT indicator, false otherwise.
        /// </summary>
        public bool MoveRight;

        /// <summary>
        /// True if MOVEFORWARD indicator, false otherwise.
        /// </summary>
        public bool MoveForward;

        /// <summary>
        /// True if MOVEBACKWARD indicator, false otherwise.
        /// </summary>
        public bool MoveBackward;

        /// <summary>
        /// Initializes a new instance of the DirectionEventArgs class.
        /// </summary>
        /// <param name="iMovement">Movement encoded in bits as defined by the Symbol_Decoder_Return_Movement_Types listing</param>
        public DirectionEventArgs(int iMovement)
        {
            // Each flag tests one bit of the mask; for example iMovement 0x05 sets MoveUp and
            // MoveLeft and clears the other four.
            this.MoveUp = (iMovement & (int)SignatureCapture.Symbol_Decoder_Return_Movement_Types.SC_MOVEUP) > 0;
            this.MoveDown = (iMovement & (int)SignatureCapture.Symbol_Decoder_Return_Movement_Types.SC_MOVEDOWN) > 0;
            this.MoveLeft = (iMovement & (int)SignatureCapture.Symbol_Decoder_Return_Movement_Types.SC_MOVELEFT) > 0;
            this.MoveRight = (iMovement & (int)SignatureCapture.Symbol_Decoder_Return_Movement_Types.SC_MOVERIGHT) > 0;
            this.MoveForward = (iMovement & (int)SignatureCapture.Symbol_Decoder_Return_Movement_Types.SC_MOVEFORWARD) > 0;
            this.MoveBackward = (iMovement & (int)SignatureCapture.Symbol_Decoder_Return_Movement_Types.SC_MOVEBACKWARD) > 0;
        }

        /// <summary>
        /// Finalizes an instance of the DirectionEventArgs class.
        /// </summary>
        ~DirectionEventArgs()
        {
        }
    }

    #endregion

    /// <summary>
    /// Exception that encapsulates Image hResult
    /// </summary>
    public class SignatureCaptureException : Exception
    {
        /// <summary>
        /// Assigned hResult
        /// </summary>
        public int hResult;

        /// <summary>
        /// Initializes a new instance of the SignatureCaptureException class.
        /// </summary>
        /// <param name="hResult">The hResult of the exception</param>
        /// <param name="Message">The message associated with the exception</param>
        public SignatureCaptureException(int hResult, string Message)
            : base(Message)
        {
            // Keeps the code in a public field of its own; the inherited HResult property is left
            // as the base constructor sets it.
            this.hResult = hResult;
        }
    }
}
