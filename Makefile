# make test:  builds the program, the stand-ins in stubs/ and the tests, and runs the tests.
# make start: starts the program in run/, with the controller stand-in on its port COM3.
WINAPI := $(CURDIR)/stubs/bin/libwinapi.so
TESTS := tests/SSHC2BDemoSoftware.Tests.vbproj
STANDIN := $(CURDIR)/stubs/ControllerStandIn/bin/Debug/net48/ControllerStandIn.exe

build: $(WINAPI)
	dotnet build $(TESTS)

$(WINAPI): stubs/winapi.c
	mkdir -p stubs/bin
	gcc -shared -fPIC -O2 -Wall -o $@ $< -ldl

test: build
	LD_PRELOAD=$(WINAPI) dotnet test $(TESTS) --no-build

start: build
	mkdir -p run
	socat PTY,link=run/COM3,raw,echo=0 EXEC:"mono $(STANDIN)" & \
	sleep 1; cd run && LD_PRELOAD=$(WINAPI) mono ../src/bin/Debug/net48/SSHC2BDemoSoftware.exe; kill $$!

.PHONY: build test start
