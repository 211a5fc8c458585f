@echo Hello from Retr0-Files
