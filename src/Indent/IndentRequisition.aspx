Marker of the precompiled page ~/Indent/IndentRequisition.aspx: the page itself is compiled into bin/App.dll.
