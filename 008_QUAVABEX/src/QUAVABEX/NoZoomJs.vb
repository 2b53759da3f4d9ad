' Returns an HTML script block that, while Ctrl is held, cancels mouse-wheel events on the
' document body, which blocks Ctrl+wheel zooming of a hosted page.
Namespace QUAVABEX
Module NoZoomJs

    Public Function NoZoomScript() As String
        ' Uses addEventListener for both DOMMouseScroll and mousewheel where available, otherwise
        ' onmousewheel. document.body is read when the script runs, so the block must appear
        ' inside the body.
        Return "<script type=" & """text/javascript""" & ">" & Environment.NewLine _
                & "var obj = document.body;" & Environment.NewLine _
                & "if (obj.addEventListener) {" & Environment.NewLine _
                & "obj.addEventListener('DOMMouseScroll', mouseWheel, false);" & Environment.NewLine _
                & "obj.addEventListener('mousewheel', mouseWheel, false);" & Environment.NewLine _
                & "} else obj.onmousewheel = mouseWheel;" & Environment.NewLine _
                & "function mouseWheel(e) {" & Environment.NewLine _
                & "e = e ? e : window.event;" & Environment.NewLine _
                & "if (e.ctrlKey) {" & Environment.NewLine _
                & "if (e.preventDefault) e.preventDefault();" & Environment.NewLine _
                & "else e.returnValue = false;" & Environment.NewLine _
                & "return false;}}" & Environment.NewLine _
                & "</script>" & Environment.NewLine
    End Function

End Module
End Namespace
