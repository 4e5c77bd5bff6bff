# make test: builds the winmm stand-in and the solution, then runs the tests under Mono and Xvfb.
# make run: starts the Pulse 2 and Patch Central stand-ins and the librarian on the winmm stand-in.
RUNNER := $(HOME)/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
export LD_LIBRARY_PATH := $(CURDIR)/stubs/winmm
export MONO_IOMAP := all
export WINMM_PORTS ?= /tmp/winmm-ports
SOUNDS ?= $(HOME)/pulse2-sounds
SITE ?= $(HOME)/patchcentral

build: stubs/winmm/libwinmm.so
	dotnet build Pulse2Librarian.sln

stubs/winmm/libwinmm.so: stubs/winmm/winmm.c
	gcc -shared -fPIC -o $@ $< -lpthread

test: build
	HOME=$$(mktemp -d) timeout 1200 xvfb-run -a mono $(RUNNER) tests/Pulse2Tests/bin/Debug/net48/Pulse2Tests.dll

run: build
	mono stubs/pulse2/bin/Debug/net48/Pulse2.exe $(SOUNDS) & SYNTH=$$!; \
	mono stubs/patchcentral/bin/Debug/net48/PatchCentral.exe $(SITE) & SITE=$$!; \
	mono 003_ixvirio/src/bin/Debug/net48/ixvirio.exe; kill $$SYNTH $$SITE

.PHONY: build test run
