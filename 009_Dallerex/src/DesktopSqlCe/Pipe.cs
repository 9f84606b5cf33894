using System;
using System.Net;
using System.Text;
using System.IO;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace Dallerex.DesktopSqlCe
{
    /// <summary>
    /// Wraps one native pipe handle that is created in the constructor and released in Dispose.
    /// Every member passes m_pPipe to SqlCeApi, and after Dispose that handle is IntPtr.Zero.
    /// </summary>
    public class Pipe : IDisposable
    {


        ///<summary>
        ///	IntPtr that points to a native Pipe object. Parameter to SqlCeApi methods 
        ///	that work on a pipe.
        ///</summary>
        protected IntPtr m_pPipe = IntPtr.Zero;

        ///<summary>Indicates whether the object has been disposed.</summary>
        protected bool m_bIsDisposed = false;


        ///<summary>Index of currently selected server.</summary>
        protected int m_iServer = -1;

        ///<summary>License for the currrent product.</summary>
        protected ProductLicense m_license = null;

        /// <summary>
        /// Stays Unknown until an open succeeds. Close resets it, and so does a failed Try open,
        /// except when the status is AlreadyConnected.
        /// </summary>
        protected PipeConnectionType m_pipeConnType = PipeConnectionType.Unknown;

        /// <summary>
        /// Reflects only the last size the native side accepted; see MaxInputSize.
        /// </summary>
        protected int m_nMaxInputSize = 2048;

        public event PipeTimeoutEventHandler PipeTimeout;
        public event PipeOpenEventHandler PipeOpen;
        public event PipeClosingEventHandler PipeClosing;
        public event PipeAbortEventHandler PipeAbort;
        /// <summary>
        /// These delegates are held in fields so they stay reachable while native code holds them
        /// as callbacks; if one were collected, the native side would call into freed memory.
        /// </summary>
        private PipeTimeoutCallback m_pipeTimeoutCallback;
        private PipeAbortCallback m_pipeAbortCallback;
        private PipeVersion m_pipeServerVersion = null;

        /// <summary>
        /// Throws PipeException if the native object cannot be created. Both callbacks are
        /// registered before any open, so timeouts and aborts can reach the events.
        /// </summary>
        public Pipe()
        {


            m_pPipe = SqlCeApi.PipeNew();
            if (m_pPipe == IntPtr.Zero)
            {
                throw new PipeException("Failed to create Pipe object.");
            }



            m_pipeTimeoutCallback = new PipeTimeoutCallback(TimeoutCallback);
            SqlCeApi.PipeSetTimeoutCB(m_pPipe, m_pipeTimeoutCallback);

            m_pipeAbortCallback = new PipeAbortCallback(AbortCallback);
            SqlCeApi.PipeSetAbortCB(m_pPipe, m_pipeAbortCallback);
        }

        /// <summary>
        /// The license is not used here; each open call passes its Ptr to the native side.
        /// </summary>
        public Pipe(ProductLicense license)
        {


            m_pPipe = SqlCeApi.PipeNew();
            if (m_pPipe == IntPtr.Zero)
            {
                throw new PipeException("Faile to create Pipe object.");
            }



            m_pipeTimeoutCallback = new PipeTimeoutCallback(TimeoutCallback);
            SqlCeApi.PipeSetTimeoutCB(m_pPipe, m_pipeTimeoutCallback);

            m_license = license;
        }

        ~Pipe()
        {
            Dispose(false);
        }

        /// <summary>
        /// The m_bIsDisposed guard makes repeated calls, including one from the finalizer after an
        /// explicit Dispose, do nothing.
        /// </summary>
        protected virtual void Dispose(bool bDisposing)
        {
            if (m_bIsDisposed)
            {
                return;
            }

            // Close must run first because it needs the native handle, and PipeDelete frees it.
            Close();
            SqlCeApi.PipeDelete(m_pPipe);
            // Zeroed so the handle freed above is not passed to native code again.
            m_pPipe = IntPtr.Zero;
            m_bIsDisposed = true;
        }

        public PipeConnectionType ConnectionType
        {
            get
            {
                return m_pipeConnType;
            }
        }




        ///<summary>
        ///	Allows the Pipe to accept and install devices for which there
        ///	are no prior connections. The default value is false.
        ///</summary>
        public bool EnableInstall
        {
            set
            {
                SqlCeApi.PipeEnableInstall(m_pPipe, value == true ? 1 : 0);
            }
        }


        ///<summary>
        ///	Sets the location to search for device databases.
        ///</summary>
        public string DllPath
        {
            set
            {
                SqlCeApi.PipeSetDllPath(m_pPipe, value);
            }
        }


        public int MaxInputSize
        {
            get
            {
                return m_nMaxInputSize;
            }
            set
            {
                // A nonzero result means the native side accepted the size. On rejection the
                // getter keeps the previous value, which starts at 2048.
                if (SqlCeApi.PipeSetMaxInputSize(m_pPipe, value) != 0)
                {
                    m_nMaxInputSize = value;
                }
            }
        }


        ///<summary>
        ///	Opens a Pipe to a local database. 
        ///</summary>
        ///<remarks>
        ///	Raises an PipeException if the Pipe could not be opened.
        ///</remarks>
        public void OpenLocal()
        {
            PipeStatus status;
            IntPtr pLicense = IntPtr.Zero;

            // A null license passes IntPtr.Zero; every open method follows the same pattern.
            if(m_license != null)
            {
                pLicense = m_license.Ptr;
            }

            status = (PipeStatus) SqlCeApi.PipeOpenLocal(m_pPipe, pLicense);

            if(status != PipeStatus.Success)
            {
                ThrowOpenError(status);
            }

            m_pipeConnType = PipeConnectionType.Local;


        }

        public PipeStatus TryOpenLocal()
        {
            PipeStatus status;
            IntPtr pLicense = IntPtr.Zero;

            if (m_license != null)
            {
                pLicense = m_license.Ptr;
            }

            status = (PipeStatus) SqlCeApi.PipeOpenLocal(m_pPipe, pLicense);

            // A status of 0 marks success here, as in the other Try methods.
            if (status == 0)
            {
                m_pipeConnType = PipeConnectionType.Local;
            }
            else
            {
                // AlreadyConnected leaves the recorded type unchanged, so it still describes the
                // existing connection.
                if (status != PipeStatus.AlreadyConnected)
                {
                    m_pipeConnType = PipeConnectionType.Unknown;
                }
            }

            return status;
        }


        ///<summary>
        ///	Tries to open a serial Pipe connection to a device.
        ///</summary>
        ///<param name="strPort">
        ///	The name of the serial port to open, such as "COM1".
        ///</param>
        ///<param name="nBaudRate">The baud rate to connect at.</param>
        public PipeStatus TryOpenSerial(string strPort, int nBaudRate)
        {
            PipeStatus status;
            IntPtr pLicense = IntPtr.Zero;

            if (m_license != null)
            {
                pLicense = m_license.Ptr;
            }

            status = (PipeStatus) SqlCeApi.PipeOpenSerial(m_pPipe, pLicense, strPort, nBaudRate);

            if (status == 0)
            {
                m_pipeConnType = PipeConnectionType.Serial;
            }
            else
            {
                if (status != PipeStatus.AlreadyConnected)
                {
                    m_pipeConnType = PipeConnectionType.Unknown;
                }
            }

            return status;
        }

        public void OpenSerial(string strPort, int nBaudRate)
        {
            // This reuses the Try path, so a failure has already reset the type (unless the status
            // is AlreadyConnected) before the exception is thrown.
            PipeStatus status = TryOpenSerial(strPort, nBaudRate);

            if (status != 0)
            {
                ThrowOpenError(status);
            }

            m_pipeConnType = PipeConnectionType.Serial;
        }
            
        


        ///<summary>
        ///	Opens a Pipe connection to a device via 
        ///	ActiveSync Remote API (RAPI) calls.
        ///</summary>
        public void OpenRAPI()
        {
            PipeStatus status;
            IntPtr pLicense = IntPtr.Zero;

            if (m_license != null)
            {
                pLicense = m_license.Ptr;
            }

            status = (PipeStatus)SqlCeApi.PipeOpenRAPI(m_pPipe, pLicense);

            if (status != PipeStatus.Success)
            {
                ThrowOpenError(status);
            }
            m_pipeConnType = PipeConnectionType.RAPI;


        }


        ///<summary>
        ///	Tries to open a Pipe connection to a device via 
        ///	ActiveSync Remote API (RAPI) calls.
        ///</summary>
        public PipeStatus TryOpenRAPI()
        {
            PipeStatus status;
            IntPtr pLicense = IntPtr.Zero;

            if (m_license != null)
            {
                pLicense = m_license.Ptr;
            }

            status = (PipeStatus)SqlCeApi.PipeOpenRAPI(m_pPipe, pLicense);

            if (status == 0)
            {
                m_pipeConnType = PipeConnectionType.RAPI;
            }
            else
            {
                if (status != PipeStatus.AlreadyConnected)
                {
                    m_pipeConnType = PipeConnectionType.Unknown;
                }
            }

            return status;
        }


        ///<summary>
        ///	Opens a TCP/IP connection to the device using
        ///	the IP address of the device.
        ///</summary>
        public void OpenSocket(IPAddress ipAddress, int nPort)
        {
            PipeStatus status;
            IntPtr pLicense = IntPtr.Zero;

            if (m_license != null)
            {
                pLicense = m_license.Ptr;
            }

            // The address is passed in its string form from IPAddress.ToString.
            status = (PipeStatus)SqlCeApi.PipeOpenSocketByAddr(m_pPipe, pLicense, ipAddress.ToString(), nPort);

            if (status != PipeStatus.Success)
            {
                ThrowOpenError(status);
            }
            m_pipeConnType = PipeConnectionType.Socket;


        }

        ///<summary>
        ///	Tries to open a TCP/IP connection to the device using
        ///	the IP address of the device.
        ///</summary>
        public PipeStatus TryOpenSocket(IPAddress ipAddress, int nPort)
        {
            PipeStatus status;
            IntPtr pLicense = IntPtr.Zero;

            if (m_license != null)
            {
                pLicense = m_license.Ptr;
            }

            status = (PipeStatus)SqlCeApi.PipeOpenSocketByAddr(m_pPipe, pLicense, ipAddress.ToString(), nPort);

            if (status == 0)
            {
                m_pipeConnType = PipeConnectionType.Socket;
            }
            else
            {
                if (status != PipeStatus.AlreadyConnected)
                {
                    m_pipeConnType = PipeConnectionType.Unknown;
                }
            }

            return status;
        }

        ///<summary>
        ///	Opens a TCP/IP connection to the device by resolving
        ///	the name of the device. The name of the device can be found on the 
        ///	TCP/IP tab of the device's	Network control panel.
        ///</summary>
        ///<param name="strServerName">Device IP name.</param>
        ///<param name="nPort">16-bit port designation.</param>
        public void OpenSocket(string strServerName, int nPort)
        {
            PipeStatus status;
            IntPtr pLicense = IntPtr.Zero;

            if (m_license != null)
            {
                pLicense = m_license.Ptr;
            }

            status = (PipeStatus)SqlCeApi.PipeOpenSocketByName(m_pPipe, pLicense, strServerName, nPort);

            if (status != PipeStatus.Success)
            {
                ThrowOpenError(status);
            }
            m_pipeConnType = PipeConnectionType.Socket;


        }

        ///<summary>
        ///	Tries to open a TCP/IP connection to the device by resolving
        ///	the name of the device. The name of the device can be found on the 
        ///	TCP/IP tab of the device's	Network control panel.
        ///</summary>
        ///<param name="strServerName">Device IP name.</param>
        ///<param name="nPort">16-bit port designation.</param>
        public PipeStatus TryOpenSocket(string strServerName, int nPort)
        {
            PipeStatus status;
            IntPtr pLicense = IntPtr.Zero;

            if (m_license != null)
            {
                pLicense = m_license.Ptr;
            }

            status = (PipeStatus)SqlCeApi.PipeOpenSocketByName(m_pPipe, pLicense, strServerName, nPort);

            if (status == 0)
            {
                m_pipeConnType = PipeConnectionType.Socket;
            }
            else
            {
                if (status != PipeStatus.AlreadyConnected)
                {
                    m_pipeConnType = PipeConnectionType.Unknown;
                }
            }

            return status;
        }




        /// <summary>
        /// Static, so a status can be turned into text without a Pipe instance.
        /// </summary>
        public static string GetPipeStatusMessage(PipeStatus status)
        {
            string error = "Unknown Pipe error.";

            switch (status)
            {
                case PipeStatus.MissingDLL:

                    error = "The server DLL is missing.";
                    break;

                case PipeStatus.WrongDLLVersion:

                    error = "The server DLL is of the wrong version.";
                    break;

                case PipeStatus.BadDllSignature:

                    error = "Device does not recognize DLL signature.";
                    break;

                case PipeStatus.OutOfMemory:

                    error = "Out of memory opening Pipe.";
                    break;


                case PipeStatus.AlreadyConnected:

                    error = "Pipe already connected.";
                    break;

                case PipeStatus.InstallFailed:

                    error = "Device installation failed.";
                    break;

                case PipeStatus.InvalidLicense:

                    error = "Invalid license.";
                    break;


                case PipeStatus.InvalidPointer:

                    error = "Invalid Pipe pointer.";
                    break;

                case PipeStatus.RapiInitFailed:

                    error = "RapiInit failed.";
                    break;

                case PipeStatus.RapiInvokeFailed:

                    error = "RapiInvoke failed.";
                    break;

                case PipeStatus.RapiTimeout:

                    error = "RAPI timed out waiting for device.";
                    break;

                case PipeStatus.StartFailed:

                    error = "Failed to start device server.";
                    break;

                case PipeStatus.TcpIpInitializeFail:

                    error = "Failed to initialize TCP/IP";
                    break;

                case PipeStatus.TcpIpConnectFail:

                    error = "Failed to connect via TCP/IP";
                    break;

                case PipeStatus.TcpIpGetHostFail:

                    error = "Failed to get the host address";
                    break;


                // Statuses not listed above fall back to the enum member name, or to the number
                // when the value is not a defined member.
                default:

                    error = status.ToString();
                    break;
            }

            return error;
        }

        private void ThrowOpenError(PipeStatus status)
        {


            throw new PipeException(status, GetPipeStatusMessage(status));
        }



        ///<summary>
        ///	Closes the Pipe connection.
        ///</summary>
        public bool Close()
        {
            if (IsOpen)
            {
                // Raised before the native close so handlers can still use the open pipe.
                if (PipeClosing != null)
                {
                    PipeClosing(this, new EventArgs());
                }

                if (SqlCeApi.PipeClose(m_pPipe) == true)
                {
                    // Cleared so that the next connection queries its own server version.
                    m_pipeServerVersion = null;

                }
                else
                {
                    // On a failed native close, the connection type and the cached version are
                    // left as they were.
                    return false;
                }


            }

            // Also reached when the pipe was not open, so calling Close on a closed pipe returns
            // true.
            m_pipeConnType = PipeConnectionType.Unknown;
            return true;
        }

        ///<summary>
        ///	True if the Pipe is open and was not aborted.
        ///</summary>
        public bool IsOpen
        {
            get
            {
                return SqlCeApi.PipeIsOpen(m_pPipe) != 0;
            }
        }

        ///<summary>
        ///	True if the device server is running.
        ///</summary>
        public bool IsRunning
        {
            get
            {
                return SqlCeApi.PipeIsRunning(m_pPipe) != 0;
            }
        }

        ///<summary>
        ///	True if the Pipe was aborted.
        ///</summary>
        public bool IsAborted
        {
            get
            {
                return SqlCeApi.PipeIsAborted(m_pPipe) != 0;
            }
        }

        ///<summary>
        ///	Count of error messages in the error queue.
        ///</summary>
        public int ErrorCount
        {
            get
            {
                return SqlCeApi.PipeCountErrors(m_pPipe);
            }
        }

        ///<summary>
        /// The number of messages in the message queue.
        /// </summary>
        public int MessageCount
        {
            get
            {
                return SqlCeApi.PipeCountCommands(m_pPipe);
            }
        }


        ///<summary>
        ///	Returns the Pipe object's native pointer, to be used
        ///	as the first parameter to SqlCeApi methods.
        ///</summary>
        public IntPtr PipePtr
        {
            get
            {
                return m_pPipe;
            }
        }

        ///<summary>
        ///	Specifies the maximum time the query should wait to receive
        ///	a response from the device before declaring a time-out for the query.
        ///</summary>
        public int Timeout
        {
            set
            {
                SqlCeApi.PipeSetTimeout(m_pPipe, value);
            }
        }


        public ProductLicense License
        {
            get
            {
                return m_license;
            }
            set
            {
                m_license = value;
            }
        }


        ///<summary>
        ///	Sends an Echo to the device. In response, the device send back an Echo.
        ///</summary>
        public bool Echo()
        {
            if (IsOpen == false)
            {
                throw new PipeException("Pipe not open.");
            }


            if (SqlCeApi.PipeEcho(m_pPipe) == 0)
            {
                return false;
            }
            else
            {
                return true;
            }

        }


        ///<summary>
        ///	Writes a command to the device.
        ///</summary>
        ///<param name="code">A control code (that starts with a letter).</param>
        public void Write(CommandCode code)
        {
            if (IsOpen == false)
            {
                throw new PipeException("Pipe not open.");
            }

            // The command is sent as its int value.
            if (SqlCeApi.PipeWrite(m_pPipe, (int)code) == false)
            {
                throw new PipeException("Pipe write failed.");
            }
        }


        ///<summary>
        ///	Waits to receive an echo of the specified command.
        ///</summary>
        ///<param name="code">A 4-byte command.</param>
        public bool WaitFor(CommandCode code)
        {
            if (IsOpen == false)
            {
                throw new PipeException("Pipe not open.");
            }

            int retval = SqlCeApi.PipeWaitFor(m_pPipe, (int)code);

            return retval == 0 ? false : true;
        }

        ///<summary>
        ///	Waits to receive an echo of any command from the device.
        ///</summary>
        public bool WaitForAny()
        {
            if (IsOpen == false)
            {
                throw new PipeException("Pipe not open.");
            }


            // Code 0 waits for any command instead of a specific one.
            int retval = SqlCeApi.PipeWaitFor(m_pPipe, 0);


            return retval == 0 ? false : true;
        }

        ///<summary>
        ///	Returns the device name.
        ///</summary>
        ///<returns>A string that can be empty ("").</returns>
        public string GetDeviceName()
        {
            string strDeviceName = "";

            // Write and WaitFor form a pair; the reply is then popped from the message queue by
            // GetMessage.
            Write(CommandCode.GetDeviceName);

            if (WaitFor(CommandCode.GetDeviceName))
            {

                PipeMessage msg = GetMessage();

                // The reply starts with an Int32 byte count at offset 0, and the UTF-16 text
                // follows from offset 4.
                int nByteLength = BitConverter.ToInt32(msg.Data, 0);

                //	Device Name is wchar, but there is a DWORD at
                //	the start that needs to be cut off!

                if (nByteLength > 2)
                {
                    // For example, a stored count of 12 decodes 10 bytes, which is five UTF-16
                    // characters. A count of 2 or less is decoded as it stands.
                    nByteLength -= 2;
                }

                strDeviceName = System.Text.Encoding.Unicode.GetString(msg.Data, 4, nByteLength);


            }
            else
            {
                throw new PipeException("Failed to get device name.");
            }



            return strDeviceName;

        }




        ///<summary>
        ///	Selects a new server DLL at the selected index.
        ///</summary>
        ///<param name="iIndex">The index of the server to select.</param>
        public bool SelectServer(int iIndex)
        {

            // Reselecting the current server returns true without a native call. m_iServer starts
            // at -1, so the first selection of a real index always reaches the native side.
            if (iIndex == m_iServer)
            {
                return true;
            }


            int retval = SqlCeApi.PipeSelectServer(m_pPipe, iIndex);

            // A result of -1 is a timeout and throws. A result of 1 is success. Any other value
            // returns false and keeps the previous index.
            if (retval == -1)
            {
                throw new PipeException("Timeout waiting for SelectServer acknowledgement.");
            }
            else
            {
                if (retval == 1)
                {
                    m_iServer = iIndex;
                }
            }


            return retval == 1 ? true : false;
        }


        ///<summary>
        ///	Gets the next available message.
        ///</summary>
        public PipeMessage GetMessage()
        {


            int nCode = 0;
            int nSize = 0;
            byte[] data = null;

            if (IsOpen == false)
            {
                throw new PipeException("Pipe not open.");
            }

            // The peek supplies the code and size of the next message, so the buffer can be sized
            // exactly before PipeGetCommand copies the message out.
            if (SqlCeApi.PipePeekCommand(m_pPipe, ref nCode, ref nSize) == true)
            {


                data = new byte[nSize];
                // Every message gets its own buffer, so a PipeMessage returned earlier is not
                // overwritten by later reads.
                SqlCeApi.PipeGetCommand(m_pPipe, data, nSize);

                return new PipeMessage(nCode, data);
            }
            else
            {
                throw new PipeException("PipePeekCommand failed.");
            }

        }



        ///<summary>
        ///	Pops the next error and returns it.
        ///</summary>
        public PipeMessage GetError()
        {

            int nHr = 0;
            int nSize = 0;
            byte[] data = null;

            if (IsOpen == false)
            {
                throw new PipeException("Pipe not open.");
            }

            // Works like GetMessage, but the code slot holds the error's hr value.
            if (SqlCeApi.PipePeekError(m_pPipe, ref nHr, ref nSize) == true)
            {


                data = new byte[nSize];
                SqlCeApi.PipeGetError(m_pPipe, data, nSize);

                return new PipeMessage(nHr, data);
            }
            else
            {
                throw new PipeException("PipePeekError failed.");
            }

        }

        ///<summary>
        ///	Tests the existence of a file on the device.
        ///</summary>
        ///<param name="strFileName">Fully qualified path and file name.</param>
        public bool CeFileExists(string strFileName)
        {
            if (IsOpen == false)
            {
                throw new PipeException("Pipe not open.");
            }

            return SqlCeApi.PipeCeFileExists(m_pPipe, strFileName) != 0;

        }

        ///<summary>
        ///	Copies a file from the desktop to the device.
        ///</summary>
        ///<param name="strPcFileName">Desktop file name.</param>
        ///<param name="strCeFileName">
        ///	Device file name, completity qualified.
        ///</param>
        public bool CopyFileToCe(string strPcFileName, string strCeFileName)
        {

            if (IsOpen == false)
            {
                throw new PipeException("Pipe not open.");
            }

            return SqlCeApi.PipeCopyFileToCe(m_pPipe, strPcFileName, strCeFileName) != 0;
        }


        ///<summary>
        ///	Returns information about the operating system on the device.
        ///</summary>
        ///<returns>CEOSVERSIONINFO structure</returns>
        public CEOSVERSIONINFO CeOsVersionInfo
        {
            get
            {
                if (IsOpen == false)
                {
                    throw new PipeException("Pipe not open.");
                }

                CEOSVERSIONINFO ceOsVersionInfo;

                SqlCeApi.PipeGetCeOsVersion(m_pPipe, out ceOsVersionInfo);
                return ceOsVersionInfo;
            }
        }

        ///<summary>
        ///	Copies a new device database file over an existing one.
        ///</summary>
        ///<param name="strSrcFileName">The fully qualified source file name.</param>
        ///<param name="strTgtFileName">The fully qualified target file name.</param>
        ///<param name="bFailIfExists">
        ///	If true, the call will fail if a target file exists.
        ///</param>
        ///<returns>False if the copy failed.</returns>
        public bool CopyFile(string strSrcFileName, string strTgtFileName, bool bFailIfExists)
        {
            // The bool is passed to the native int flag as 1 or 0.
            return SqlCeApi.PipeCopyFile(m_pPipe, strSrcFileName, strTgtFileName, bFailIfExists == true ? 1 : 0) != 0;
        }


        public bool DeleteFile(string strFileName)
        {
            return SqlCeApi.PipeDeleteFile(m_pPipe, strFileName) != 0;
        }


        #region Pipe Callback Handling

        ///<summary>
        ///	Handles the callback when Pipe connection times out.
        ///</summary>
        private int TimeoutCallback(ref int dwTimeout)
        {
            // With no handler, 0 is returned, which is the same result as a cancel.
            if (PipeTimeout == null)
            {
                return 0;
            }

            PipeTimeoutEventArgs e = new PipeTimeoutEventArgs(this, dwTimeout);

            PipeTimeout(this, e);

            if (e.Cancel == true)
            {
                return 0;
            }


            // Written back through the ref parameter so native code continues with the handler's
            // timeout. Returning 1 reports that the wait was not cancelled.
            dwTimeout = e.Timeout;


            return 1;
        }

        ///<summary>
        ///	Handles the callback when Pipe connection is aborted.
        ///</summary>        
        private void AbortCallback(int hr)
        {
            if (PipeAbort == null)
            {
                return;
            }


            // The hr value is forwarded to handlers unchanged.
            PipeAbortEventArgs e = new PipeAbortEventArgs(this, hr);
            PipeAbort(this, e);

        }




        #endregion


        /// <summary>
        /// Needs no pipe handle, so it can be read before any open. A failed query yields 0.0.0
        /// rather than null, and the result is not cached.
        /// </summary>
        public PipeVersion ClientVersion
        {
            get
            {


                PIPEVERSION pipeVersion;
                if (SqlCeApi.PipeGetClientVersion(out pipeVersion) != 0)
                {

                    return new PipeVersion(pipeVersion.nMajor, pipeVersion.nMinor, pipeVersion.nBuild);

                }

                return new PipeVersion(0, 0, 0);

            }
        }

        /// <summary>
        /// Cached after the first query, including a failed query that yields 0.0.0. Only a
        /// successful Close clears it.
        /// </summary>
        public PipeVersion ServerVersion
        {
            get
            {

                if (m_pipeServerVersion != null)
                {
                    return m_pipeServerVersion;
                }

                PIPEVERSION pipeVersion;

                if (SqlCeApi.PipeGetServerVersion(m_pPipe, out pipeVersion) != 0)
                {
                    m_pipeServerVersion = new PipeVersion(pipeVersion.nMajor, pipeVersion.nMinor, pipeVersion.nBuild);
                }
                else
                {
                    m_pipeServerVersion = new PipeVersion(0, 0, 0);
                }

                return m_pipeServerVersion;
            }
        }




        #region IDisposable Members

        public void Dispose()
        {
            // Do not change this code.  Put cleanup code in Dispose(bool disposing) above.
            Dispose(true);
            // The finalizer is suppressed because the native handle has already been released.
            GC.SuppressFinalize(this);
        }

        #endregion
    }


}
