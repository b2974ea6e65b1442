' Switches WinINet between a direct connection and a proxy by filling one module-level
' INTERNET_PROXY_INFO and passing it to InternetSetOption. Both public overloads end in the string
' overload. That overload sends the proxy option first and then the settings-changed option, so
' the new values take effect.
Imports System.Runtime.InteropServices   'Marshal, DllImport, MarshalAs


Module ModuProxy

    Private Const INTERNET_OPEN_TYPE_DIRECT = 1   '   direct to net
    Private Const INTERNET_OPEN_TYPE_PROXY = 3    '   via named proxy
    Private Const INTERNET_OPTION_PROXY = 38
    Private Const INTERNET_OPTION_SETTINGS_CHANGED = 39
    Private m_Proxy As INTERNET_PROXY_INFO

    ''' <summary>
    ''' AsAny lets the same declaration pass either the structure or an empty string as the buffer.
    ''' </summary>
    <DllImport("wininet.dll", EntryPoint:="InternetSetOption")> _
    Private Function InternetSetOption(ByVal hInternet As IntPtr, ByVal dwOption As Integer, _
            <MarshalAs(UnmanagedType.AsAny)> ByVal lpBuffer As Object, _
            ByVal dwBufferLength As Integer) As Boolean
    End Function

    ''' <summary>
    ''' A blank or whitespace-only ProxyStr selects a direct connection and clears both lists; any
    ''' other value is stored untrimmed as the proxy list, and only the bypass list is trimmed.
    ''' </summary>
    Public Sub SetProxy(Optional ByVal ProxyStr As String = "", Optional ByVal ProxyBypass As String = "") 'http=127.0.0.1:80;ftp=127.0.0.1:2121;gopher=myproxy.com:123;
        '方式二(例:http=127.0.0.1:80;ftp=127.0.0.1:2121;gopher=myproxy.com:123;)
        '注：http proxy一定要加上，否则不能通过这个代理上网
        If Trim(ProxyStr) = "" Then   '直接连接
            m_Proxy.dwAccessType = INTERNET_OPEN_TYPE_DIRECT   '   direct to net
            m_Proxy.lpszProxy = ""
            m_Proxy.lpszProxyBypass = ""
        Else
            m_Proxy.dwAccessType = INTERNET_OPEN_TYPE_PROXY    '使用代理
            m_Proxy.lpszProxy = ProxyStr   '代理服务器地址
            m_Proxy.lpszProxyBypass = Trim(ProxyBypass)
        End If

        InternetSetOption(IntPtr.Zero, INTERNET_OPTION_PROXY, m_Proxy, System.Runtime.InteropServices.Marshal.SizeOf(m_Proxy)) '修改系统连接设置
        InternetSetOption(IntPtr.Zero, INTERNET_OPTION_SETTINGS_CHANGED, "", 0) '立即设置生效
    End Sub

    Public Sub SetProxy(ByVal ProxyType As String, ByVal IP As String, ByVal Port As String, Optional ByVal ProxyBypass As String = "") '设置Internet选项，使用代理服务器
        '方式一（参数只有一个，例：http://127.0.0.1:80）
        '注：http proxy一定要加上，否则不能正常工作
        SetProxy(Trim(ProxyType) & "://" & Trim(IP) & ":" & Trim(Port), ProxyBypass) '设置代理 
    End Sub

    ''' <summary>
    ''' The field order follows the native proxy-info layout, and Marshal.SizeOf of this structure
    ''' supplies the buffer length.
    ''' </summary>
    Private Structure INTERNET_PROXY_INFO
        Public dwAccessType As Integer   'Internet连接方式，这次我们将使用代理服务器，为 INTERNET_OPEN_TYPE_PROXY
        Public lpszProxy As String '指出代理服务器列表
        Public lpszProxyBypass As String '指出不用做代理的服务器列表
    End Structure

End Module
