' Static helpers for files and folders: counting the pages of TIFF, JPEG or PDF content held in
' memory, mapping a MIME type to a file extension, copying a file into a MemoryStream, writing a
' string or a MemoryStream back to disk, listing a UNC directory, and checking, creating or
' deleting files and folders. The methods keep no state between calls; each one works only from
' its arguments and the file system. GetFile produces the MemoryStream form that the stream
' overload of SaveFile and GetPageCount accept, so content can be loaded, inspected and written
' out again. Both SaveFile overloads refuse to replace an existing file unless the overwrite flag
' is True. The code's own failures are raised as plain System.Exception with a message, while
' errors from the framework calls pass through unchanged.
Imports System.IO
Imports System.Xml
Imports iTextSharp.text.pdf

''' <summary>
''' Wherever this class calls the Visual Basic runtime's file helpers, it qualifies them as
''' Microsoft.VisualBasic.FileIO.FileSystem, because the bare name FileSystem would resolve to this
''' class.
''' </summary>
Public Class FileSystem
    ''' <summary>
    ''' The page count comes from whichever decoder matches the declared type, not from the bytes
    ''' themselves, so a stream whose content does not match audtFileType fails inside the decoder
    ''' rather than here.
    ''' </summary>
    Public Shared Function GetPageCount(ByRef aobjStream As MemoryStream, ByVal audtFileType As PageCountFileType) As Integer
        ' TIFF and JPEG both go through System.Drawing, which counts frames along the page
        ' dimension; a multi-page TIFF reports one frame per page. Or evaluates both comparisons,
        ' which is harmless here because neither has side effects.
        If audtFileType = PageCountFileType.Tiff Or audtFileType = PageCountFileType.Jpeg Then
            ' The image must read from the stream while it is in use, so it is disposed by Using
            ' only after the frame count has been taken.
            Using objImage As System.Drawing.Image = System.Drawing.Image.FromStream(aobjStream)
                ' Returning from inside Using still disposes the image before control goes back to
                ' the caller.
                Return objImage.GetFrameCount(System.Drawing.Imaging.FrameDimension.Page)
            End Using
        ElseIf audtFileType = PageCountFileType.Pdf Then
            ' iTextSharp parses the PDF from the caller's stream; the reader holds resources until
            ' Close is called.
            Dim objPdfReader As New PdfReader(aobjStream)
            Try
                ' NumberOfPages is read before the Finally block runs, so the value returned is
                ' taken while the reader is still open.
                Return objPdfReader.NumberOfPages
            Finally
                ' Close runs on every path out of the Try, including when reading the page count
                ' throws.
                objPdfReader.Close()
            End Try
        Else
            ' Any PageCountFileType value other than Tiff, Jpeg or Pdf ends here, so adding an
            ' enum member without a branch makes this method throw for that member.
            Throw New System.Exception("Cannot determine page count for specified file type")
        End If
    End Function
    ''' <summary>
    ''' Returns one extension per MIME type, the usual one where a type has several, without a
    ''' leading dot, and several MIME types share the same extension. Any type not listed,
    ''' including an empty string or Nothing, returns "unknown" rather than throwing.
    ''' </summary>
    Public Shared Function GetFileExtension(ByVal astrMimeType As String) As String
        ' Cases are tried from the top and the first exact match wins. Matching follows the file's
        ' Option Compare setting, which by default is binary, so "IMAGE/JPEG" would fall through
        ' to "unknown" unless Text comparison is in effect.
        Select Case astrMimeType
            Case "x-world/x-3dmf" : Return "3dm"
            ' The generic binary type maps to "bin", the same extension as the Macintosh binary
            ' types further down.
            Case "application/octet-stream" : Return "bin"
            Case "application/x-authorware-bin" : Return "aab"
            Case "application/x-authorware-map" : Return "aam"
            Case "application/x-authorware-seg" : Return "aas"
            Case "text/vnd.abc" : Return "abc"
            ' Only "text/html" is mapped to "html"; other HTML-like types such as
            ' "text/x-server-parsed-html" return their own extensions.
            Case "text/html" : Return "html"
            Case "video/animaflex" : Return "afl"
            Case "application/postscript" : Return "ai"
            Case "audio/aiff" : Return "aif"
            Case "audio/x-aiff" : Return "aif"
            Case "application/x-aim" : Return "aim"
            Case "text/x-audiosoft-intra" : Return "aip"
            Case "application/x-navi-animation" : Return "ani"
            Case "application/x-nokia-9000-communicator-add-on-software" : Return "aos"
            Case "application/mime" : Return "aps"
            Case "application/arj" : Return "arj"
            Case "image/x-jg" : Return "art"
            Case "video/x-ms-asf" : Return "asf"
            Case "text/x-asm" : Return "asm"
            Case "text/asp" : Return "asp"
            Case "application/x-mplayer2" : Return "asx"
            Case "video/x-ms-asf-plugin" : Return "asx"
            Case "audio/basic" : Return "au"
            Case "audio/x-au" : Return "au"
            Case "application/x-troff-msvideo" : Return "avi"
            Case "video/avi" : Return "avi"
            Case "video/msvideo" : Return "avi"
            Case "video/x-msvideo" : Return "avi"
            Case "video/avs-video" : Return "avs"
            Case "application/x-bcpio" : Return "bcpio"
            Case "application/mac-binary" : Return "bin"
            Case "application/macbinary" : Return "bin"
            Case "application/x-binary" : Return "bin"
            Case "application/x-macbinary" : Return "bin"
            Case "image/bmp" : Return "bmp"
            Case "image/x-windows-bmp" : Return "bmp"
            Case "application/book" : Return "boo"
            Case "application/x-bzip2" : Return "boz"
            Case "application/x-bsh" : Return "bsh"
            Case "application/x-bzip" : Return "bz"
            ' Plain text maps to "txt", while "application/plain" further down maps to "text", so
            ' the two plain-text types give different extensions.
            Case "text/plain" : Return "txt"
            Case "text/x-c" : Return "c"
            Case "application/vnd.ms-pki.seccat" : Return "cat"
            Case "application/clariscad" : Return "ccad"
            Case "application/x-cocoa" : Return "cco"
            Case "application/cdf" : Return "cdf"
            Case "application/x-cdf" : Return "cdf"
            Case "application/x-netcdf" : Return "cdf"
            Case "application/pkix-cert" : Return "cer"
            Case "application/x-x509-ca-cert" : Return "cer"
            Case "application/x-chat" : Return "cha"
            Case "application/java" : Return "class"
            Case "application/java-byte-code" : Return "class"
            Case "application/x-java-class" : Return "class"
            Case "application/x-cpio" : Return "cpio"
            Case "application/mac-compactpro" : Return "cpt"
            Case "application/x-compactpro" : Return "cpt"
            Case "application/x-cpt" : Return "cpt"
            Case "application/pkcs-crl" : Return "crl"
            Case "application/pkix-crl" : Return "crl"
            Case "application/x-x509-user-cert" : Return "crt"
            Case "application/x-csh" : Return "csh"
            Case "text/x-script.csh" : Return "csh"
            Case "application/x-pointplus" : Return "css"
            Case "text/css" : Return "css"
            Case "application/x-director" : Return "dcr"
            Case "application/x-deepv" : Return "deepv"
            Case "video/x-dv" : Return "dif"
            Case "video/dl" : Return "dl"
            Case "video/x-dl" : Return "dl"
            Case "application/msword" : Return "doc"
            Case "application/commonground" : Return "dp"
            Case "application/drafting" : Return "drw"
            Case "application/x-dvi" : Return "dvi"
            Case "drawing/x-dwf (old)" : Return "dwf"
            Case "model/vnd.dwf" : Return "dwf"
            Case "application/acad" : Return "dwg"
            Case "image/vnd.dwg" : Return "dwg"
            Case "image/x-dwg" : Return "dwg"
            Case "application/dxf" : Return "dxf"
            Case "text/x-script.elisp" : Return "el"
            Case "application/x-bytecode.elisp (compiled elisp)" : Return "elc"
            Case "application/x-elc" : Return "elc"
            Case "application/x-envoy" : Return "env"
            Case "application/x-esrehber" : Return "es"
            Case "text/x-setext" : Return "etx"
            Case "application/envoy" : Return "evy"
            Case "text/x-fortran" : Return "f"
            Case "application/vnd.fdf" : Return "fdf"
            Case "application/fractals" : Return "fif"
            Case "image/fif" : Return "fif"
            Case "video/fli" : Return "fli"
            Case "video/x-fli" : Return "fli"
            Case "image/florian" : Return "flo"
            Case "text/vnd.fmi.flexstor" : Return "flx"
            Case "video/x-atomic3d-feature" : Return "fmf"
            Case "image/vnd.fpx" : Return "fpx"
            Case "image/vnd.net-fpx" : Return "fpx"
            Case "application/freeloader" : Return "frl"
            Case "audio/make" : Return "funk"
            Case "image/g3fax" : Return "g3"
            Case "image/gif" : Return "gif"
            Case "video/gl" : Return "gl"
            Case "video/x-gl" : Return "gl"
            Case "audio/x-gsm" : Return "gsd"
            Case "application/x-gsp" : Return "gsp"
            Case "application/x-gss" : Return "gss"
            Case "application/x-gtar" : Return "gtar"
            Case "application/x-compressed" : Return "gz"
            Case "application/x-gzip" : Return "gz"
            Case "multipart/x-gzip" : Return "gzip"
            Case "text/x-h" : Return "h"
            Case "application/x-hdf" : Return "hdf"
            Case "application/x-helpfile" : Return "help"
            Case "application/vnd.hp-hpgl" : Return "hgl"
            Case "text/x-script" : Return "hlb"
            Case "application/hlp" : Return "hlp"
            Case "application/x-winhelp" : Return "hlp"
            Case "application/binhex" : Return "hqx"
            Case "application/binhex4" : Return "hqx"
            Case "application/mac-binhex" : Return "hqx"
            Case "application/mac-binhex40" : Return "hqx"
            Case "application/x-binhex40" : Return "hqx"
            Case "application/x-mac-binhex40" : Return "hqx"
            Case "application/hta" : Return "hta"
            Case "text/x-component" : Return "htc"
            Case "text/webviewhtml" : Return "htt"
            Case "x-conference/x-cooltalk" : Return "ice"
            Case "image/x-icon" : Return "ico"
            Case "image/ief" : Return "ief"
            Case "application/iges" : Return "iges"
            Case "model/iges" : Return "iges"
            Case "application/x-ima" : Return "ima"
            Case "application/x-httpd-imap" : Return "imap"
            Case "application/inf" : Return "inf"
            Case "application/x-internett-signup" : Return "ins"
            Case "application/x-ip2" : Return "ip"
            Case "video/x-isvideo" : Return "isu"
            Case "audio/it" : Return "it"
            Case "application/x-inventor" : Return "iv"
            Case "i-world/i-vrml" : Return "ivr"
            Case "application/x-livescreen" : Return "ivy"
            Case "audio/x-jam" : Return "jam"
            Case "text/x-java-source" : Return "jav"
            Case "application/x-java-commerce" : Return "jcm"
            ' Both the standard and the progressive JPEG types return "jpg"; for example
            ' "image/pjpeg" matches the next case and also gives "jpg".
            Case "image/jpeg" : Return "jpg"
            Case "image/pjpeg" : Return "jpg"
            Case "image/x-jps" : Return "jps"
            Case "application/x-javascript" : Return "js"
            Case "image/jutvision" : Return "jut"
            Case "audio/midi" : Return "kar"
            Case "music/x-karaoke" : Return "kar"
            Case "application/x-ksh" : Return "ksh"
            Case "text/x-script.ksh" : Return "ksh"
            Case "audio/nspaudio" : Return "la"
            Case "audio/x-nspaudio" : Return "la"
            Case "audio/x-liveaudio" : Return "lam"
            Case "application/x-latex" : Return "latex"
            Case "application/lha" : Return "lha"
            Case "application/x-lha" : Return "lha"
            Case "application/x-lisp" : Return "lsp"
            Case "text/x-script.lisp" : Return "lsp"
            Case "text/x-la-asf" : Return "lsx"
            Case "application/x-lzh" : Return "lzh"
            Case "application/lzx" : Return "lzx"
            Case "application/x-lzx" : Return "lzx"
            Case "text/x-m" : Return "m"
            ' MPEG video returns "mpg" and MPEG audio "mp3", while the x- prefixed MPEG types at
            ' the "mp2" cases below return "mp2" for both audio and video.
            Case "video/mpeg" : Return "mpg"
            Case "audio/mpeg" : Return "mp3"
            Case "audio/x-mpequrl" : Return "m3u"
            Case "application/x-troff-man" : Return "man"
            Case "application/x-navimap" : Return "map"
            Case "application/mbedlet" : Return "mbd"
            Case "application/x-magic-cap-package-1.0" : Return "mc$"
            Case "application/mcad" : Return "mcd"
            Case "application/x-mathcad" : Return "mcd"
            Case "image/vasa" : Return "mcf"
            Case "text/mcf" : Return "mcf"
            Case "application/netmc" : Return "mcp"
            Case "application/x-troff-me" : Return "me"
            Case "message/rfc822" : Return "mht"
            Case "application/x-midi" : Return "mid"
            Case "audio/x-mid" : Return "mid"
            Case "audio/x-midi" : Return "mid"
            Case "music/crescendo" : Return "mid"
            Case "x-music/x-midi" : Return "mid"
            Case "application/x-frame" : Return "mif"
            Case "application/x-mif" : Return "mif"
            Case "www/mime" : Return "mime"
            Case "audio/x-vnd.audioexplosion.mjuicemediafile" : Return "mjf"
            Case "video/x-motion-jpeg" : Return "mjpg"
            Case "application/base64" : Return "mm"
            Case "application/x-meme" : Return "mm"
            Case "audio/mod" : Return "mod"
            Case "audio/x-mod" : Return "mod"
            Case "video/quicktime" : Return "mov"
            Case "video/x-sgi-movie" : Return "movie"
            Case "audio/x-mpeg" : Return "mp2"
            Case "video/x-mpeg" : Return "mp2"
            Case "video/x-mpeq2a" : Return "mp2"
            Case "audio/mpeg3" : Return "mp3"
            Case "audio/x-mpeg-3" : Return "mp3"
            Case "application/x-project" : Return "mpc"
            Case "application/vnd.ms-project" : Return "mpp"
            Case "application/marc" : Return "mrc"
            Case "application/x-troff-ms" : Return "ms"
            Case "application/x-vnd.audioexplosion.mzz" : Return "mzz"
            Case "image/naplps" : Return "nap"
            Case "application/vnd.nokia.configuration-message" : Return "ncm"
            Case "image/x-niff" : Return "nif"
            Case "application/x-mix-transfer" : Return "nix"
            Case "application/x-conference" : Return "nsc"
            Case "application/x-navidoc" : Return "nvd"
            Case "application/oda" : Return "oda"
            Case "application/x-omc" : Return "omc"
            Case "application/x-omcdatamaker" : Return "omcd"
            Case "application/x-omcregerator" : Return "omcr"
            Case "text/x-pascal" : Return "p"
            Case "application/pkcs10" : Return "p10"
            Case "application/x-pkcs10" : Return "p10"
            Case "application/pkcs-12" : Return "p12"
            Case "application/x-pkcs12" : Return "p12"
            Case "application/x-pkcs7-signature" : Return "p7a"
            Case "application/pkcs7-mime" : Return "p7c"
            Case "application/x-pkcs7-mime" : Return "p7c"
            Case "application/x-pkcs7-certreqresp" : Return "p7r"
            Case "application/pkcs7-signature" : Return "p7s"
            Case "application/pro_eng" : Return "part"
            Case "text/pascal" : Return "pas"
            Case "image/x-portable-bitmap" : Return "pbm"
            Case "application/vnd.hp-pcl" : Return "pcl"
            Case "application/x-pcl" : Return "pcl"
            Case "image/x-pict" : Return "pct"
            Case "image/x-pcx" : Return "pcx"
            Case "chemical/x-pdb" : Return "pdb"
            ' This is the extension that pairs with the Pdf branch of GetPageCount; "image/tiff"
            ' gives "tif" and "image/jpeg" gives "jpg".
            Case "application/pdf" : Return "pdf"
            Case "audio/make.my.funk" : Return "pfunk"
            Case "image/x-portable-graymap" : Return "pgm"
            Case "image/x-portable-greymap" : Return "pgm"
            Case "image/pict" : Return "pic"
            Case "application/x-newton-compatible-pkg" : Return "pkg"
            Case "application/vnd.ms-pki.pko" : Return "pko"
            Case "text/x-script.perl" : Return "pl"
            Case "application/x-pixclscript" : Return "plx"
            Case "image/x-xpixmap" : Return "pm"
            Case "text/x-script.perl-module" : Return "pm"
            Case "application/x-pagemaker" : Return "pm4"
            Case "image/png" : Return "png"
            Case "application/x-portable-anymap" : Return "pnm"
            Case "image/x-portable-anymap" : Return "pnm"
            Case "application/mspowerpoint" : Return "pot"
            Case "application/vnd.ms-powerpoint" : Return "ppt"
            Case "model/x-pov" : Return "pov"
            Case "image/x-portable-pixmap" : Return "ppm"
            Case "application/powerpoint" : Return "ppt"
            Case "application/x-mspowerpoint" : Return "ppt"
            Case "application/x-freelance" : Return "pre"
            Case "paleovu/x-pv" : Return "pvu"
            Case "text/x-script.phyton" : Return "py"
            ' The string matched here is compared exactly as written, so a caller sending a
            ' differently spelled type for this format gets "unknown".
            Case "applicaiton/x-bytecode.python" : Return "pyc"
            Case "audio/vnd.qcelp" : Return "qcp"
            Case "image/x-quicktime" : Return "qif"
            Case "video/x-qtc" : Return "qtc"
            Case "audio/x-pn-realaudio" : Return "ra"
            Case "audio/x-pn-realaudio-plugin" : Return "ra"
            Case "audio/x-realaudio" : Return "ra"
            Case "application/x-cmu-raster" : Return "ras"
            Case "image/cmu-raster" : Return "ras"
            Case "image/x-cmu-raster" : Return "ras"
            Case "text/x-script.rexx" : Return "rexx"
            Case "image/vnd.rn-realflash" : Return "rf"
            Case "image/x-rgb" : Return "rgb"
            Case "application/vnd.rn-realmedia" : Return "rm"
            Case "audio/mid" : Return "rmi"
            Case "application/ringing-tones" : Return "rng"
            Case "application/vnd.nokia.ringing-tone" : Return "rng"
            Case "application/vnd.rn-realplayer" : Return "rnx"
            Case "application/x-troff" : Return "roff"
            Case "image/vnd.rn-realpix" : Return "rp"
            Case "text/richtext" : Return "rt"
            Case "text/vnd.rn-realtext" : Return "rt"
            Case "application/rtf" : Return "rtf"
            Case "application/x-rtf" : Return "rtf"
            Case "video/vnd.rn-realvideo" : Return "rv"
            Case "audio/s3m" : Return "s3m"
            Case "application/x-tbook" : Return "sbk"
            Case "application/x-lotusscreencam" : Return "scm"
            Case "text/x-script.guile" : Return "scm"
            Case "text/x-script.scheme" : Return "scm"
            Case "video/x-scm" : Return "scm"
            Case "application/sdp" : Return "sdp"
            Case "application/x-sdp" : Return "sdp"
            Case "application/sounder" : Return "sdr"
            Case "application/sea" : Return "sea"
            Case "application/x-sea" : Return "sea"
            Case "application/set" : Return "set"
            Case "text/sgml" : Return "sgm"
            Case "text/x-sgml" : Return "sgm"
            Case "application/x-sh" : Return "sh"
            Case "application/x-shar" : Return "sh"
            Case "text/x-script.sh" : Return "sh"
            Case "text/x-server-parsed-html" : Return "shtml"
            Case "audio/x-psid" : Return "sid"
            Case "application/x-sit" : Return "sit"
            Case "application/x-stuffit" : Return "sit"
            Case "application/x-koan" : Return "skd"
            Case "application/x-seelogo" : Return "sl"
            Case "application/smil" : Return "smi"
            Case "audio/x-adpcm" : Return "snd"
            Case "application/solids" : Return "sol"
            Case "application/x-pkcs7-certificates" : Return "spc"
            Case "text/x-speech" : Return "spc"
            Case "application/futuresplash" : Return "spl"
            Case "application/x-sprite" : Return "spr"
            Case "application/x-wais-source" : Return "src"
            Case "application/streamingmedia" : Return "ssm"
            Case "application/vnd.ms-pki.certstore" : Return "sst"
            Case "application/step" : Return "step"
            Case "application/sla" : Return "stl"
            Case "application/vnd.ms-pki.stl" : Return "stl"
            Case "application/x-navistyle" : Return "stl"
            Case "application/x-sv4cpio" : Return "sv4cpio"
            Case "application/x-sv4crc" : Return "sv4crc"
            Case "application/x-world" : Return "svr"
            Case "x-world/x-svr" : Return "svr"
            Case "application/x-shockwave-flash" : Return "swf"
            Case "application/x-tar" : Return "tar"
            Case "application/toolbook" : Return "tbk"
            Case "application/x-tcl" : Return "tcl"
            Case "text/x-script.tcl" : Return "tcl"
            Case "text/x-script.tcsh" : Return "tcsh"
            Case "application/x-tex" : Return "tex"
            Case "application/x-texinfo" : Return "texi"
            Case "application/plain" : Return "text"
            Case "application/gnutar" : Return "tgz"
            Case "image/tiff" : Return "tif"
            Case "image/x-tiff" : Return "tif"
            Case "audio/tsp-audio" : Return "tsi"
            Case "application/dsptype" : Return "tsp"
            Case "audio/tsplayer" : Return "tsp"
            Case "text/tab-separated-values" : Return "tsv"
            Case "text/x-uil" : Return "uil"
            Case "text/uri-list" : Return "uni"
            Case "application/i-deas" : Return "unv"
            Case "application/x-ustar" : Return "ustar"
            Case "multipart/x-ustar" : Return "ustar"
            Case "text/x-uuencode" : Return "uu"
            Case "application/x-cdlink" : Return "vcd"
            Case "text/x-vcalendar" : Return "vcs"
            Case "application/vda" : Return "vda"
            Case "video/vdo" : Return "vdo"
            Case "application/groupwise" : Return "vew"
            Case "video/vivo" : Return "viv"
            Case "video/vnd.vivo" : Return "viv"
            Case "application/vocaltec-media-desc" : Return "vmd"
            Case "application/vocaltec-media-file" : Return "vmf"
            Case "audio/voc" : Return "voc"
            Case "audio/x-voc" : Return "voc"
            Case "video/vosaic" : Return "vos"
            Case "audio/voxware" : Return "vox"
            Case "audio/x-twinvq-plugin" : Return "vqe"
            Case "audio/x-twinvq" : Return "vqf"
            Case "application/x-vrml" : Return "vrml"
            Case "model/vrml" : Return "vrml"
            Case "x-world/x-vrml" : Return "vrml"
            Case "x-world/x-vrt" : Return "vrt"
            Case "application/x-visio" : Return "vsd"
            Case "application/wordperfect6.0" : Return "w60"
            Case "application/wordperfect6.1" : Return "w61"
            Case "audio/wav" : Return "wav"
            Case "audio/x-wav" : Return "wav"
            Case "application/x-qpro" : Return "wb1"
            Case "image/vnd.wap.wbmp" : Return "wbmp"
            Case "application/vnd.xara" : Return "web"
            Case "application/x-123" : Return "wk1"
            Case "windows/metafile" : Return "wmf"
            Case "text/vnd.wap.wml" : Return "wml"
            Case "application/vnd.wap.wmlc" : Return "wmlc"
            Case "text/vnd.wap.wmlscript" : Return "wmls"
            Case "application/vnd.wap.wmlscriptc" : Return "wmlsc"
            Case "application/wordperfect" : Return "wp"
            Case "application/x-wpwin" : Return "wpd"
            Case "application/x-lotus" : Return "wq1"
            Case "application/mswrite" : Return "wri"
            Case "application/x-wri" : Return "wri"
            Case "text/scriplet" : Return "wsc"
            Case "application/x-wintalk" : Return "wtk"
            Case "image/x-xbitmap" : Return "xbm"
            Case "image/x-xbm" : Return "xbm"
            Case "image/xbm" : Return "xbm"
            Case "video/x-amt-demorun" : Return "xdr"
            Case "xgl/drawing" : Return "xgz"
            Case "image/vnd.xiff" : Return "xif"
            Case "application/excel" : Return "xl"
            Case "application/x-excel" : Return "xla"
            Case "application/x-msexcel" : Return "xla"
            Case "application/vnd.ms-excel" : Return "xls"
            Case "audio/xm" : Return "xm"
            Case "application/xml" : Return "xml"
            Case "text/xml" : Return "xml"
            Case "xgl/movie" : Return "xmz"
            Case "application/x-vnd.ls-xpix" : Return "xpix"
            Case "image/xpm" : Return "xpm"
            Case "video/x-amt-showrun" : Return "xsr"
            Case "image/x-xwd" : Return "xwd"
            Case "image/x-xwindowdump" : Return "xwd"
            Case "application/x-compress" : Return "z"
            Case "application/x-zip-compressed" : Return "zip"
            Case "application/zip" : Return "zip"
            Case "multipart/x-zip" : Return "zip"
            Case "text/x-script.zsh" : Return "zsh"
            ' The Office Open XML and macro-enabled Excel types sit at the end, out of
            ' alphabetical order; because every case is an exact, distinct string, their position
            ' does not change any result.
            Case "application/vnd.openxmlformats-officedocument.spreadsheetml.sheet" : Return "xlsx"
            Case "application/vnd.openxmlformats-officedocument.spreadsheetml.template" : Return "xltx"
            Case "application/vnd.openxmlformats-officedocument.presentationml.template" : Return "potx"
            Case "application/vnd.openxmlformats-officedocument.presentationml.slideshow" : Return "ppsx"
            Case "application/vnd.openxmlformats-officedocument.presentationml.presentation" : Return "pptx"
            Case "application/vnd.openxmlformats-officedocument.presentationml.slide" : Return "sldx"
            Case "application/vnd.openxmlformats-officedocument.wordprocessingml.document" : Return "docx"
            Case "application/vnd.openxmlformats-officedocument.wordprocessingml.template" : Return "dotx"
            Case "application/vnd.ms-excel.addin.macroEnabled.12" : Return "xlam"
            Case "application/vnd.ms-excel.sheet.binary.macroEnabled.12" : Return "xlsb"
            ' Every unlisted type, including one with extra parameters such as "text/plain;
            ' charset=utf-8", lands here, because no case trims or parses its input.
            Case Else
                Return "unknown"
        End Select
    End Function
    ''' <summary>
    ''' Writes the string as text to the path in the Uri's OriginalString, so the Uri must carry a
    ''' local or UNC file path rather than a web address.
    ''' </summary>
    Public Shared Sub SaveFile(aobjUri As Uri, astrFileContents As String, ablnAllowOverwrite As Boolean)

        'Create a 2K buffer.
        Dim bytBuffer(2047) As Byte

        ' With overwrite allowed the existence check is skipped, and FileMode.Create below
        ' truncates any existing file before writing.
        If ablnAllowOverwrite = False Then
            Dim strExistingFile As String
            'Check if file already exists.
            strExistingFile = Dir(aobjUri.OriginalString, vbNormal)
            ' A non-empty result means a matching file is already there, so the method stops
            ' before the file stream is opened and nothing on disk is touched.
            If Len(strExistingFile) > 0 Then
                Throw New Exception("Existing file cannot be overwritten: " & aobjUri.OriginalString)
            End If
        End If

        'Create the file.
        Dim objFileStream As New FileStream(aobjUri.OriginalString, FileMode.Create, FileAccess.Write, FileShare.Write)
        Try
            ' The StreamWriter encodes the string as UTF-8 without a byte order mark, the default
            ' for a writer built over a stream.
            Dim objStreamWriter As New StreamWriter(objFileStream)
            objStreamWriter.Write(astrFileContents)
            ' The writer is never closed, so Flush is what pushes its buffered characters into the
            ' file stream; without it, closing only the file stream would leave the file empty or
            ' short.
            objStreamWriter.Flush()

        Finally
            'Clean-up, also when the write fails.
            objFileStream.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the whole of the caller's MemoryStream to the file, whatever its position on entry,
    ''' using the same overwrite rule as the string overload.
    ''' </summary>
    Public Shared Sub SaveFile(aobjUri As Uri, aobjMemoryStream As MemoryStream, ablnAllowOverwrite As Boolean)

        'Create a 2K buffer.
        Dim bytBuffer(2047) As Byte
        ' Holds the byte count of the last read; a value of zero is what ends the copy loop.
        Dim intReadBytes As Integer = 0

        'Create binary reader for processing the contents of the stream.
        Dim objBinaryReader As New BinaryReader(aobjMemoryStream)

        ' With overwrite allowed the check is skipped, and FileMode.Create truncates an existing
        ' file before the copy starts.
        If ablnAllowOverwrite = False Then
            Dim strExistingFile As String
            'Check if file already exists.
            strExistingFile = Dir(aobjUri.OriginalString, vbNormal)
            ' Dir gave back a matching name, so the method throws before opening the target; the
            ' reader created above has not read anything yet.
            If Len(strExistingFile) > 0 Then
                Throw New Exception("Existing file cannot be overwritten: " & aobjUri.OriginalString)
            End If
        End If

        'Create the file.
        Dim objFileStream As New FileStream(aobjUri.OriginalString, FileMode.Create, FileAccess.Write, FileShare.Write)
        ' The writer wraps the file stream, so flushing it pushes the copied bytes into the file
        ' before the stream is closed.
        Dim objBinaryWriter As New BinaryWriter(objFileStream)
        Try
            ' Rewinding first means the copy always starts from the first byte, even when the
            ' caller has just written to the stream and left its position at the end.
            aobjMemoryStream.Position = 0

            'Write contents to the file.
            Do
                ' Each read takes up to 2048 bytes. A 5000-byte stream is read as 2048, 2048, 904
                ' and then 0 bytes.
                intReadBytes = objBinaryReader.Read(bytBuffer, 0, bytBuffer.Length)
                ' The final pass writes zero bytes, which does nothing, and the loop condition
                ' then ends the copy; because the loop body runs before the test, an empty stream
                ' makes exactly one zero-length write.
                objBinaryWriter.Write(bytBuffer, 0, intReadBytes)
            Loop While intReadBytes > 0

            'Clean-up.
            objBinaryWriter.Flush()
        Finally
            ' Only the file stream is closed, also when the copy fails. The reader and writer are
            ' not closed, so the caller's memory stream stays open, with its position left at its
            ' end.
            objFileStream.Close()
        End Try
        objBinaryWriter = Nothing
        objBinaryReader = Nothing
    End Sub
    ''' <summary>
    ''' Opens the file with FileMode.Open, so a missing file raises the framework's file-not-found
    ''' error rather than yielding an empty stream.
    ''' </summary>
    Public Shared Function GetFile(aobjUri As Uri) As MemoryStream

        'Create a 2K buffer.
        Dim bytBuffer(2047) As Byte
        ' Tracks how many bytes the last read returned; zero signals the end of the file.
        Dim intReadBytes As Integer = 0

        'Open the file for reading.
        Dim objFileStream As New FileStream(aobjUri.OriginalString, FileMode.Open, System.IO.FileAccess.Read)
        ' The returned stream is left positioned at its end after the copy, so a caller reading it
        ' sequentially must set Position to 0 first; the stream overload of SaveFile rewinds it
        ' itself.
        Dim objMemoryStream As New MemoryStream()

        'Read file contents into the memory stream...
        objFileStream.Position = 0

        'Copy contents to the memory stream.
        Try
            ' Copies in chunks of up to 2048 bytes; a 3000-byte file is read as 2048, 952 and then
            ' 0 bytes, and the last zero-length write adds nothing.
            Do
                intReadBytes = objFileStream.Read(bytBuffer, 0, bytBuffer.Length)
                objMemoryStream.Write(bytBuffer, 0, intReadBytes)
            Loop While intReadBytes > 0

        Finally
            'Clean-up, also when a read fails.
            objFileStream.Close()
        End Try
        ' Only drops the reference to the stream that the Finally block has already closed.
        objFileStream = Nothing
        Return objMemoryStream
    End Function
    ''' <summary>
    ''' Only UNC paths are accepted. The four optional filters default to empty strings and are
    ''' handed unchanged to DoDir along with the recursion flag.
    ''' </summary>
    Public Shared Function GetDirectoryListing(ByVal aobjUri As Uri, Optional ByVal ablnProcessSubdirectories As Boolean = False, Optional ByVal astrFilePrefix As String = "", Optional astrFileExtension As String = "", Optional astrFolderPrefix As String = "", Optional astrFileNameContains As String = "") As System.Collections.Generic.List(Of FileInfo)
        ' DoDir receives this list and the same instance is returned, so the result is whatever
        ' DoDir adds to it; an empty list is returned if nothing is added.
        Dim lstFiles As New System.Collections.Generic.List(Of FileInfo)

        ' The first two characters must be two backslashes. "\\server\share\dir" passes, while
        ' "C:\data" or a mapped drive letter is rejected before any disk access.
        If Mid(aobjUri.OriginalString, 1, 2) <> "\\" Then
            Throw New System.Exception("Path must be UNC - \\server\dir\dir")
        End If
        ' An existing UNC path that names a file rather than a directory fails this test and is
        ' reported as an unknown directory.
        If System.IO.Directory.Exists(aobjUri.OriginalString) Then
            'Retrieve files...
            DoDir(aobjUri.OriginalString, ablnProcessSubdirectories, "", astrFilePrefix, astrFileExtension, astrFolderPrefix, lstFiles, astrFileNameContains)
        Else
            Throw New System.Exception("Unknown Directory")
        End If
        Return lstFiles
    End Function
    ''' <summary>
    ''' Returns True only for an existing file; a path naming a directory gives False, because
    ''' FileInfo.Exists is False for directories.
    ''' </summary>
    Public Shared Function FileExists(ByVal astrPath As String) As Boolean
        Dim fileInfo As IO.FileInfo = Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(astrPath)
        If fileInfo.Exists Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns True only for an existing directory; a path naming a file gives False, because
    ''' DirectoryInfo.Exists is False for files.
    ''' </summary>
    Public Shared Function FolderExists(ByVal astrPath As String) As Boolean
        Dim directoryInfo As IO.DirectoryInfo = Microsoft.VisualBasic.FileIO.FileSystem.GetDirectoryInfo(astrPath)
        If directoryInfo.Exists Then
            Return True
        End If
        Return False
    End Function
    Public Shared Sub CreateFolder(ByVal astrPath As String)
        ' The runtime helper creates any missing parent folders along the path and does not fail
        ' when the folder already exists.
        Microsoft.VisualBasic.FileIO.FileSystem.CreateDirectory(astrPath)
    End Sub
    Public Shared Sub DeleteFile(ByVal astrPath As String)
        ' The existence test uses FileInfo, so a path that names a directory counts as not found
        ' and raises the exception below instead of deleting anything.
        Dim fileInfo As IO.FileInfo = Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(astrPath)
        If fileInfo.Exists Then
            fileInfo.Delete()
            ' Leaving here after a successful delete is what keeps the not-found exception below
            ' from being raised.
            Exit Sub
        End If
        Throw New System.Exception("File Not Found")
    End Sub
    Public Shared Sub DeleteFolder(ByVal astrPath As String, ByVal ablnRecursive As Boolean)
        ' A path naming a file rather than a folder counts as not found here.
        Dim directoryInfo As IO.DirectoryInfo = Microsoft.VisualBasic.FileIO.FileSystem.GetDirectoryInfo(astrPath)
        If directoryInfo.Exists Then
            ' With ablnRecursive False, a folder that still holds files or subfolders makes Delete
            ' throw an IOException, and nothing is removed.
            directoryInfo.Delete(ablnRecursive)
            Exit Sub
        End If
        Throw New System.Exception("Folder Not Found")
    End Sub
End Class
