# DendroTools: Regression Modeling, rereddening and scaling of the reconstruction.
# When the predictors were whitened (white 1), the predictand's persistence is added back to the
# reconstruction through an AR(modelorder) model of the predictand fitted over its prewhitening
# years.  The reconstruction is then scaled by regressing the predictand on it over the
# calibration years.  Reads Regression_RData.txt (Year, Dep, Recon; -99 missing); writes
# Regression_ROutStats.txt (two header lines; intercept and p; reconstruction coefficient and p;
# adjusted R-squared; standard error; Durbin-Watson statistic and p; r, RE and CE over the
# verification years) and Regression_ROutData.txt (two header lines, the observed and the
# reconstruction means, two lines, then year, observed and reconstruction per year).
depstartyear<-1901
dependyear<-2000
calstartyear<-1901
calendyear<-2000
verstartyear<-1901
verendyear<-2000
white<-0
modelorder<-0
library(lmtest)
options(digits=15)
dat<-read.table("Regression_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
dat[dat==-99]<-NA
years<-dat[,1]
y<-dat[,2]
recon<-dat[,3]
if (white==1 && modelorder>0) {
  ar<-arima(na.omit(y[years>=depstartyear & years<=dependyear]),order=c(modelorder,0,0),method="ML")
  phi<-coef(ar)[1:modelorder]
  red<-recon
  for (t in seq_along(red)) if (t>modelorder && !anyNA(red[t-1:modelorder])) red[t]<-recon[t]+sum(phi*red[t-1:modelorder])
  recon<-red
}
cal<-years>=calstartyear & years<=calendyear
fit<-lm(y~recon,subset=cal)
table<-summary(fit)$coefficients
dw<-dwtest(fit)
final<-predict(fit,data.frame(recon=recon))
ver<-years>=verstartyear & years<=verendyear & !is.na(y) & !is.na(final)
sse<-sum((y[ver]-final[ver])^2)
out<-file("Regression_ROutStats.txt","w")
writeLines(c("Scaled Reconstruction",""),out)
cat(table[1,1],table[1,4],table[2,1],table[2,4],summary(fit)$adj.r.squared,summary(fit)$sigma,dw$statistic,dw$p.value,cor(y[ver],final[ver]),1-sse/sum((y[ver]-mean(y[cal],na.rm=TRUE))^2),1-sse/sum((y[ver]-mean(y[ver]))^2),sep="\n",file=out)
close(out)
out<-file("Regression_ROutData.txt","w")
writeLines(c("Reconstruction",""),out)
cat(mean(y,na.rm=TRUE),mean(final,na.rm=TRUE),sep="\n",file=out)
writeLines(c("","Year\tObserved\tReconstruction"),out)
y[is.na(y)]<--99
final[is.na(final)]<--99
write.table(data.frame(years,y,final),out,sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE)
close(out)
