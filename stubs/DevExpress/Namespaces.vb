' Plain stand-in for the DevExpress WinForms suite (which no registry serves): namespaces the project imports.
