' Lists the secure connection modes a mail connection can use: none, SSL or TLS.
Namespace Net.Mail
Public Enum SecureProtocol As Byte
    None = 0
    SSL = 1
    TLS = 2
End Enum
End Namespace
