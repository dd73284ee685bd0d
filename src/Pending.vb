' Empty until their issues bring them in.
Public Class ScheduleThread : End Class
Public Class frmOutboxDirectory : Inherits Form : End Class
Public Class frmForwardFromDir : Inherits Form : End Class
Public Class DirOutboxClass : End Class
Public Class ForwardOutboxClass : End Class
