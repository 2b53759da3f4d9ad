' Names the keywords of an Ixreria script header: HEADER_START and HEADER_FINISH bracket it, the
' apostrophe marks a comment as in the other sections, and the rest label fields such as title,
' author, version and password.
Option Strict On
Option Explicit On

Namespace Ixreria
    Module HeaderSection
        Public Const Start          As String = "HEADER_START"
        Public Const Finish         As String = "HEADER_FINISH"
        Public Const Comment        As String = "'"
        Public Const Title          As String = "TITLE"
        Public Const Description    As String = "DESCRIPTION"
        Public Const Author         As String = "AUTHOR"
        Public Const Copyright      As String = "COPYRIGHT"
        Public Const URL            As String = "URL"
        Public Const Email          As String = "EMAIL"
        Public Const Version        As String = "VERSION"
        Public Const ReleaseDate    As String = "RELEASEDATE"
        Public Const Password       As String = "PASSWORD"
    End Module
End Namespace
