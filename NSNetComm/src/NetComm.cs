/*
 * Frames byte payloads behind a six-byte header and exchanges them with one TCP peer, matching
 * each reply to the last request by a counter. Connection opens or rebuilds the TcpClient and its
 * stream. TcpSend adds the header and writes under a lock. TcpRecv reads the whole reply, checks
 * its counter against the one just sent and strips the header, so a TcpSend must come before each
 * TcpRecv. Failures store their message for GetLastError, and when DebugLog is on writeLog appends
 * each frame to a file.
 */
using System;
using System.Threading;
using System.IO;

using System.Net.Sockets;
using System.Text;

namespace NS_NetComm
{
    public class NetComm
    {
        /// <summary>
        /// Static, so one lock serializes sends across every NetComm instance in the process, not
        /// just this connection.
        /// </summary>
        private static object sendLock = new Object();

        #region 变量定义
        /// <summary>
        /// Counter written into the first two header bytes of each send; as a ushort it wraps from
        /// 65535 to 0.
        /// </summary>
        private ushort m_nIndex;
        private TcpClient client;
        private NetworkStream stream;
        private string m_strIPAddr;
        private bool m_bDebug;
        #endregion

        #region 参数定义
        private string errMsg = "";
        private int m_nPort;
        /// <summary>
        /// In milliseconds. It is copied to the stream only when Connection creates one, so
        /// changing ReadTimeOut affects the next connection, not the current one.
        /// </summary>
        private int m_nTimeOut = 15000;
        #endregion

        #region 属性
        public string GetLastError { get { return errMsg; } }
        public string IPAddr { get { return m_strIPAddr; } set { m_strIPAddr = value; } }
        public int Port { get { return m_nPort; } set { m_nPort = value; } }
        public int ReadTimeOut { get { return m_nTimeOut; } set { m_nTimeOut = value; } }
        public bool DebugLog { get { return m_bDebug; } set { m_bDebug = value; } }
        public bool isConnected
        {
            get
            {
                if (this.client == null)
                    return false;

                // Connected reflects the socket's state as of its last I/O, so a dropped peer can
                // still read true until a send or receive fails.
                return this.client.Connected;
            }
        }
        #endregion

        #region 构造函数

        public NetComm(string strIPAddr, Int32 nPort)
        {
            m_strIPAddr = strIPAddr;
            m_nPort = nPort;
        }

        public NetComm(string strIPAddr)
        {
            m_strIPAddr = strIPAddr;
            m_nPort = 502;
        }

        #endregion

        #region 公开方法
        public bool Connection()
        {
            try
            {
                // There are three cases. With no client yet, one is built. A client that lost its
                // connection has its socket, stream and client closed before a new one replaces
                // it. A connected client is left as it is and true is returned.
                if (client == null)
                {
                    client = new TcpClient(m_strIPAddr, m_nPort);
                    stream = client.GetStream();
                    stream.ReadTimeout = m_nTimeOut;
                    return true;
                }
                else if (!client.Connected)
                {
                    client.Client.Close();
                    stream.Close();
                    client.Close();
                    client = new TcpClient(m_strIPAddr, m_nPort);
                    stream = client.GetStream();
                    stream.ReadTimeout = m_nTimeOut;
                }
                return true;
            }
            catch(Exception ex)
            {
                errMsg = ex.Message;

                if (client != null && client.Connected)
                    client.Close();

                return false;
            }
            
        }

        public bool Connection(ref string msg)
        {
            try
            {
                if (client == null)
                {
                    client = new TcpClient(m_strIPAddr, m_nPort);
                    stream = client.GetStream();
                    stream.ReadTimeout = m_nTimeOut;
                    return true;
                }
                else if (!client.Connected)
                {
                    client.Client.Close();
                    stream.Close();
                    client.Close();
                    client = new TcpClient(m_strIPAddr, m_nPort);
                    stream = client.GetStream();
                    stream.ReadTimeout = m_nTimeOut;
                }

                return true;
            }
            catch(Exception ex)
            {
                // Behaves like the overload above, and also hands the exception message back
                // through msg.
                if (client != null && client.Connected)
                    client.Close();

                errMsg = ex.Message;
                msg = ex.Message;

                return false;
            }
            

        }


        public bool DisConnetcion()
        {
            try
            {
                // The client is closed but not set to null, so a later Connection finds it
                // disconnected and rebuilds it. If no client exists yet, the null access lands in
                // the catch and false is returned.
                if (client.Connected)
                {
                    client.Client.Close();
                    stream.Close();
                    client.Close();
                }

                return true;
            }
            catch (Exception ex)
            {
                errMsg = ex.Message;
                return false;
            }
        }

        public bool TcpSend(byte[] bytes, int nSendLen, bool IsSave)
        {
            byte[] buffer = new byte[nSendLen + 6];

            lock (sendLock)
            {
                try
                {
                    if (!isConnected)
                    {
                        writeLog("\nSendDis:", buffer, 1);
                        return false;
                    }
                    // The header is big-endian on a little-endian machine: counter high, counter
                    // low, two zero bytes, length high, length low. For example, counter 0x0102
                    // with 5 payload bytes gives 01 02 00 00 00 05 and an 11-byte write.
                    buffer[0] = BitConverter.GetBytes(m_nIndex)[1];
                    buffer[1] = BitConverter.GetBytes(m_nIndex)[0];

                    // Incremented after use, so TcpRecv expects the reply to carry m_nIndex - 1.
                    m_nIndex++;
                    buffer[2] = buffer[3] = 0;
                    buffer[4] = BitConverter.GetBytes(Convert.ToUInt16(nSendLen))[1];
                    buffer[5] = BitConverter.GetBytes(Convert.ToUInt16(nSendLen))[0];
                    Buffer.BlockCopy(bytes, 0, buffer, 6, nSendLen);

                    while (!stream.CanWrite)
                    {
                        Thread.Sleep(5);
                    }
                    stream.Write(buffer, 0, nSendLen + 6);
                    writeLog("\nSendOk:", buffer, nSendLen + 6);
                    return true;
                }
                catch (Exception ex)
                {
                    errMsg = ex.Message;
                    writeLog("\nSendErr:", buffer, nSendLen + 6);
                    return false;
                }
            }
            
        }

        public int TcpRecv(ref byte[] bytes)
        {
            int nLen = 0;
            byte[] buffer = new byte[1024];
            try
            {
                if (!isConnected)
                    return 0;

                if (stream.CanRead)
                {
                    do
                    {
                        // Each pass appends after the data already read, growing the buffer when
                        // it is full, so nLen is the total length of the reply.
                        if (nLen == buffer.Length)
                            Array.Resize(ref buffer, buffer.Length * 2);
                        nLen += stream.Read(buffer, nLen, buffer.Length - nLen);
                    } while (stream.DataAvailable);

                    byte[] bIndex = new byte[2];
                    bIndex[1] = buffer[0];
                    bIndex[0] = buffer[1];

                    UInt16 nIndex = BitConverter.ToUInt16(bIndex, 0);

                    // The ushort cast keeps the wrap consistent: after a send with counter 65535,
                    // m_nIndex is 0 and (UInt16)(0 - 1) is 65535 again. A mismatched reply returns
                    // -1 and leaves bytes untouched.
                    if (nIndex != (UInt16)(m_nIndex - 1))
                        return -1;

                    // The caller's bytes array must already hold at least nLen - 6 bytes.
                    Buffer.BlockCopy(buffer, 6, bytes, 0, nLen - 6);
                    writeLog("\nrecv:", buffer, nLen);
                    return nLen - 6;
                }
                else
                {
                    return 0;
                }
            }
            catch (Exception ex)
            {
                errMsg = ex.Message;

                // A read that runs past ReadTimeout throws and ends up here. Connection rebuilds
                // only if the client reports itself disconnected, and 0 is returned either way.
                Connection();
                this.writeLog("\nrecvReConn:", buffer, 0);
                return 0;
            }

        }

        #endregion

        #region 内部函数

        private void writeLog(string title, byte[] data, int nlen)
        {
            if (m_bDebug)
            {
                // Appends to Rec.dat in the current directory: the title as UTF-8, then the first
                // nlen raw bytes of data, with no separator after the data.
                FileStream fs = File.Open("Rec.dat", FileMode.Append);
                char[] charArray = title.ToCharArray();
                byte[] myByteArray = new byte[charArray.Length];

                System.Text.Encoder encoder = Encoding.UTF8.GetEncoder();
                encoder.GetBytes(charArray, 0, charArray.Length, myByteArray, 0, true);
                fs.Write(myByteArray, 0, myByteArray.Length);
                fs.Write(data, 0, nlen);
                fs.Close();
            }

        }

        #endregion



    }
}
